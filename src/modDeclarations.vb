''' <summary>
''' Holds program-wide state as public module fields, so any form can read or overwrite them without
''' passing values around; for example, the distance form validates a positive value and stores it
''' in x_km_Distance before showing the progress form. D_R is the degree-to-radian factor and R_D
''' its inverse, so 90 * D_R gives π/2 (about 1.5708) and multiplying that by R_D restores 90.
''' Arrays start small: InCoo and TempCoo are 2 by 2 (indices 0 and 1 in each dimension) and FNx has
''' 11 slots, 0 through 10. Fields without an initializer start at 0, Nothing or False.
''' </summary>
Module modDeclarations
    Public Const D_R = Math.PI / 180.0
    Public Const R_D = 180.0 / Math.PI
    Public VersionS As String
    Public SelOpt As Integer
    Public SelectedFile As String 'nur Dateiname ohne Endung
    Public BorderPath As String
    Public maxGap As Double
    Public TextPath As String
    Public PicturePath As String
    Public Sc As Boolean
    Public MPath As String
    Public WithArgs As Boolean
    Public Num As Long
    Public SplitCooLon As Double
    Public SplitCooLat As Double
    Public InCoo(1, 1) As Double
    Public CuttedFN As String ' Dateiname der zum Teilen ausgewählten Datei (in XY.Text)
    Public NewLat As Double
    Public NewLon As Double
    Public x_km_Distance As Double 'Entfernung für die Berechnung der x_km_Linie
    Public LProg As Integer
    Public HProg As Integer
    Public Zoomed As Boolean = False
    Public NumFN As Integer
    Public MaxNumFN As Integer
    Public FNx(10) As String
    Public TempCoo(1, 1) As Double
    Public newNum As Long
    Public MaxLat As Double
    Public MinLat As Double
    Public MaxLon As Double
    Public MinLon As Double
    Public OldminLat As Double
    Public OldmaxLat As Double
    Public OldminLon As Double
    Public OldmaxLon As Double
    Public FS As Integer
    Public px As Integer
    Public py As Integer
    Public Pxa As Integer
    Public Pxe As Integer
    Public Pya As Integer
    Public Pye As Integer
    Public x_pix As Integer 'in Pixel
    Public y_pix As Integer
    Public Sty As Integer
    Public midLat As Double
    Public midLon As Double
    Public deltaLat As Double
    Public deltaLon As Double
    Public Latkm As Double
    Public Lonkm As Double
    Public Pixel_km As Double
    Public LatSW As Double
    Public LatSE As Double
    Public LonSW As Double
    Public LonSE As Double
    Public LatNW As Double
    Public LatNE As Double
    Public LonNW As Double
    Public LonNE As Double
    Public LatSmid As Double
    Public LatNmid As Double
    Public Settings As Boolean
    Public MouseR As Boolean
    Public MLon As Double
    Public MLat As Double
    Public PLoaded As Boolean
    Public PDone As Boolean
    Public PictFilename As String
    Public MouseEn As Boolean
    Public PB2W As Integer
    Public PB2H As Integer
    Public HCM_Ending As String
    Public CountryFrom As String
    Public CountryTo As String
End Module
