' Shows a map of a latitude/longitude box in a full-screen form. Load lays out every control from
' the screen size and fixes the pixel frame Pxa, Pya, Pxe, Pye. Each activation turns the shared
' bounds MinLat, MaxLat, MinLon and MaxLon into a km-per-pixel scale, the frame's corner
' coordinates and a scale bar, then calls Labeling and DrawLine. Clicks inside the frame call
' Zoom_in or Zoom_out, and mouse moves feed frmMouseValues; both are gated by the MouseEn, MouseR
' and PDone flags that the drawing code sets. Saving and printing first copy the visible screen
' area into PictureBox3 through PB3, and printing then stretches that copy onto one landscape
' page. Load must run first, because the Activated handler does nothing until Load has set
' PLoaded.
Imports System.Drawing.Printing
Public Class frmPicture

    ''' <summary>
    ''' Runs on every activation, so each return to this form recomputes the scale and corners from
    ''' the current shared bounds and redraws the frame, scale bar, labels and lines.
    ''' </summary>
    Private Sub frmPicture_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        'draws the new picture

        Dim PB2 As Bitmap
        Dim Ende, dist, dist1 As Double
        Dim Zoom As Single
        Dim y_pix_act As Integer
        Dim sFS As Single
        Dim x0, y0, d As Integer
        Dim PMS As String

        PB2 = New Bitmap(PB2W, PB2H)

        ' Nothing is drawn until Load has set PLoaded, along with the frame sizes x_pix and y_pix
        ' that the scale below needs.
        If PLoaded = False Then Exit Sub
        Application.DoEvents()


        ' PDone stays False while drawing, so the MouseMove handler ignores the mouse until the
        ' last step sets it back to True.
        PDone = False

        ' An open mouse-value window from the previous view is closed here; MouseR is cleared at
        ' the end so the next move inside the frame opens it again.
        If frmMouseValues.Visible Then frmMouseValues.Close()

        ' Refresh repaints the form, wiping the frame and lines drawn earlier with CreateGraphics
        ' before the new ones go on.
        Refresh()

        midLat = (MinLat + MaxLat) / 2
        midLon = (MinLon + MaxLon) / 2

        deltaLat = MaxLat - MinLat
        deltaLon = MaxLon - MinLon

        ' Latkm is the north-south extent in km, measured along the middle meridian.
        Latkm = FDistance(MinLat, midLon, MaxLat, midLon)
        Dim LK1, LK2, LK3 As Double
        ' The east-west extent is the widest of the parallels at the south edge, at the north edge
        ' and, when the box crosses the equator, at the equator itself, where a parallel is
        ' longest. LK3 falls back to LK2 so that the maximum below is unaffected.
        LK1 = FDistance(MinLat, MinLon, MinLat, MaxLon)
        LK2 = FDistance(MaxLat, MinLon, MaxLat, MaxLon)
        If MaxLat > 0 And MinLat < 0 Then
            LK3 = FDistance(0, MinLon, 0, MaxLon)
        Else
            LK3 = LK2
        End If
        Lonkm = LK1
        If LK2 > Lonkm Then Lonkm = LK2
        If LK3 > Lonkm Then Lonkm = LK3
        ' Pixel_km (km per pixel) follows whichever axis needs more km per pixel, so both extents
        ' fit, and the factor 1.05 leaves a 5 percent margin. Example: Lonkm 500 over x_pix 1000
        ' gives 0.5, and Latkm 300 over y_pix 500 gives 0.6, so Pixel_km is 1.05 * 0.6 = 0.63.
        If (Lonkm / x_pix) > (Latkm / y_pix) Then
            Pixel_km = 1.05 * Lonkm / x_pix
        Else
            Pixel_km = 1.05 * Latkm / y_pix
        End If

        dist = y_pix / 2 * Pixel_km  'distance Lat mid - north border (km)
        dist1 = x_pix / 2 * Pixel_km  'distance Lon mid - west/east border (km)
        ' Ende is the bearing passed to NewPointCoordinates, and its result is read back from
        ' NewLat and NewLon after each call. A bearing of 180 steps south from the centre by dist
        ' and a bearing of 0 steps north, giving the latitudes of the frame's lower and upper
        ' edges.
        Ende = 180

        NewPointCoordinates(midLat, midLon, Ende, dist) 'LatSmid, southern-most point

        LatSmid = NewLat

        Ende = 0
        NewPointCoordinates(midLat, midLon, Ende, dist)

        LatNmid = NewLat

        ' From the upper-edge latitude, bearings 270 and 90 step dist1 west and east to give the
        ' north-west and north-east corners; the same is then repeated from LatSmid for the
        ' southern corners. Each call overwrites NewLat and NewLon, so they are copied right after
        ' it.
        Ende = 270
        NewPointCoordinates(LatNmid, midLon, Ende, dist1)
        LatNW = NewLat
        LonNW = NewLon

        Ende = 90
        NewPointCoordinates(LatNmid, midLon, Ende, dist1)
        LatNE = NewLat
        LonNE = NewLon


        Ende = 270
        NewPointCoordinates(LatSmid, midLon, Ende, dist1)
        LatSW = NewLat
        LonSW = NewLon

        Ende = 90
        NewPointCoordinates(LatSmid, midLon, Ende, dist1)
        LatSE = NewLat
        LonSE = NewLon


        'erstellt die Skala

        y_pix_act = PictureBox2.Width - 0.02 * Me.Width
        ' Zoom first holds the km spanned by the scale area width, then is rounded down to a 1-2-5
        ' step. Values under 0.2 become 0.1, and anything from 1000 up is capped at 1000. Example:
        ' PictureBox2 400 px wide on a 1000 px form leaves 380 px; at Pixel_km 1.05 that is 399
        ' km, which rounds to 200.
        Zoom = y_pix_act * Pixel_km
        If Zoom < 0.2 Then Zoom = 0.1
        If Zoom >= 0.2 And Zoom < 0.5 Then Zoom = 0.2
        If Zoom >= 0.5 And Zoom < 1 Then Zoom = 0.5
        If Zoom >= 1 And Zoom < 2 Then Zoom = 1
        If Zoom >= 2 And Zoom < 5 Then Zoom = 2
        If Zoom >= 5 And Zoom < 10 Then Zoom = 5
        If Zoom >= 10 And Zoom < 20 Then Zoom = 10
        If Zoom >= 20 And Zoom < 50 Then Zoom = 20
        If Zoom >= 50 And Zoom < 100 Then Zoom = 50
        If Zoom >= 100 And Zoom < 200 Then Zoom = 100
        If Zoom >= 200 And Zoom < 500 Then Zoom = 200
        If Zoom >= 500 And Zoom < 1000 Then Zoom = 500
        If Zoom >= 1000 Then Zoom = 1000


        x0 = PictureBox2.Width
        y0 = PictureBox2.Height

        Dim ab1 As Integer

        ' ab1 is the bar length in pixels: Zoom / Pixel_km pixels, the map's own scale. Example:
        ' Zoom 200 and Pixel_km 1.05 give about 190.
        ab1 = Zoom / Pixel_km
        ' The bar is centred horizontally in PictureBox2 at half its height, with end ticks 5
        ' pixels above and below the line.
        x0 = (x0 - ab1) / 2
        d = y0 / 2
        PictureBox2.Refresh()
        ' The bar is drawn into the PB2 bitmap rather than onto the control surface, so it
        ' survives repaints once it becomes the control's image.
        With Graphics.FromImage(PB2)
            .DrawLine(Pens.Black, x0, d, x0 + ab1, d)
            .DrawLine(Pens.Black, x0, d - 5, x0, d + 5)
            .DrawLine(Pens.Black, x0 + ab1, d - 5, x0 + ab1, d + 5)
            .Dispose()
        End With

        ' The previous bitmap is disposed before the new one replaces it, so repeated activations
        ' keep only one bar image alive.
        If PictureBox2.Image IsNot Nothing Then PictureBox2.Image.Dispose()
        PictureBox2.Image = PB2

        'rechteck
        CreateGraphics.DrawLine(Pens.Black, Int(Pxa), Int(Pya), Int(Pxa), Int(Pye))
        ' The frame is drawn straight onto the form with CreateGraphics and is not stored, which
        ' is why both this handler and ButtonStyle_Click draw it again after their Refresh.
        CreateGraphics.DrawLine(Pens.Black, Pxa, Pye, Pxe, Pye)
        CreateGraphics.DrawLine(Pens.Black, Pxe, Pye, Pxe, Pya)

        CreateGraphics.DrawLine(Pens.Black, Pxe, Pya, Pxa, Pya)
        Application.DoEvents()

        ' Steps of 1 km and more are labelled in km. The 0.1, 0.2 and 0.5 steps are shown in
        ' metres, so 0.5 becomes "500 m".
        If Zoom >= 1 Then
            PMS = Format(Int(Zoom), "###0")
            Label5.Text = "Scale for " + PMS + " km"
        Else
            sFS = Zoom * 1000
            PMS = Format(sFS, "##0")
            Label5.Text = "Scale for " + PMS + " m"

        End If

        ' The style toggle is offered only for SelOpt 2 and 4; PB3 restores the button with the
        ' same rule.
        If SelOpt = 2 Or SelOpt = 4 Then
            ButtonStyle.Visible = True
        Else
            ButtonStyle.Visible = False
        End If

        ' Labeling and DrawLine run last, after every shared corner and scale value above has been
        ' set.
        Labeling()
        DrawLine()

        ' Mouse input is re-enabled and MouseR cleared so that the next move inside the frame
        ' shows frmMouseValues afresh; PDone is set last, which opens the MouseMove handler.
        MouseEn = True
        MouseR = False

        PDone = True

    End Sub
    ''' <summary>
    ''' Sizes and places every control as a fraction of the screen working area, so the layout
    ''' scales with the screen. It also sets the shared font size FS and the frame bounds that the
    ''' drawing and mouse code use.
    ''' </summary>
    Private Sub frmPicture_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim W, H As Integer
        Dim FS1 As Integer
        W = My.Computer.Screen.WorkingArea.Width
        H = My.Computer.Screen.WorkingArea.Height

        Left = 0
        Top = 0
        Width = W
        Height = H
        ' FS is the shared body font size and FS1 the larger size used for the title, help labels
        ' and buttons; both grow on screens wider than 1200 pixels.
        FS = 11
        FS1 = 14
        If Width > 1200 Then
            FS = 12
            FS1 = 16
        End If


        Label1.Top = 0.035 * Height
        Label1.Left = 0.4 * Width
        Label1.Width = 0.3 * Width
        Label1.Height = 0.03 * Height
        Label1.ForeColor = Color.Red

        Label1.Font = New Font("Times New Roman", FS1)

        Label2.Top = 0.035 * Height
        Label2.Left = 0.7 * Width
        Label2.Width = 0.14 * Width
        Label2.Height = 0.03 * Height
        Label2.Font = New Font("Times New Roman", FS)
        Label2.Text = "Version " + VersionS

        Label3.Top = 0.035 * Height
        Label3.Left = 0.82 * Width
        Label3.Width = 0.15 * Width
        Label3.Height = 0.03 * Height
        Label3.Font = New Font("Times New Roman", FS)

        Label4.Top = 0.075 * Height
        Label4.Left = 0.68 * Width
        Label4.Width = 0.3 * Width
        Label4.Height = 0.02 * Height
        Label4.Font = New Font("Times New Roman", FS)

        Label5.Top = 0.85 * Height
        Label5.Left = 0.78 * Width
        Label5.Width = 0.31 * Width
        Label5.Height = 0.02 * Height
        Label5.Font = New Font("Times New Roman", FS)

        Label6.Top = 0.52 * Height
        Label6.Left = 0.67 * Width
        Label6.Width = 0.31 * Width
        Label6.Height = 0.03 * Height
        Label6.Text = "Left mousebutton = center and zoom in"
        Label6.Font = New Font("Times New Roman", FS1)
        Label7.Top = 0.57 * Height
        Label7.Left = 0.67 * Width
        Label7.Width = 0.31 * Width
        Label7.Height = 0.03 * Height
        Label7.Text = "Right mousebutton = reset zoom"
        Label7.Font = New Font("Times New Roman", FS1)

        Label8.Top = 0.075 * Height
        Label8.Left = 0.81 * Width
        Label8.Width = 0.2 * Width
        Label8.Height = 0.03 * Height
        Label8.Font = New Font("Times New Roman", FS)

        ' The FNz labels start hidden in a column spaced 0.026 of the form height apart, each with
        ' its own colour.
        FNz0.Top = 0.11 * Height
        FNz0.Left = 0.68 * Width
        FNz0.Width = 0.3 * Width
        FNz0.Height = 0.02 * Height
        FNz0.Font = New Font("Times New Roman", FS)
        FNz0.ForeColor = Color.Black
        FNz0.Visible = False

        FNz1.Top = 0.136 * Height
        FNz1.Left = 0.68 * Width
        FNz1.Width = 0.3 * Width
        FNz1.Height = 0.02 * Height
        FNz1.Font = New Font("Times New Roman", FS)
        FNz1.ForeColor = Color.Red
        FNz1.Visible = False
        FNz2.Top = 0.162 * Height
        FNz2.Left = 0.68 * Width
        FNz2.Width = 0.3 * Width
        FNz2.Height = 0.02 * Height
        FNz2.Font = New Font("Times New Roman", FS)
        FNz2.ForeColor = Color.DarkBlue
        FNz2.Visible = False
        FNz3.Top = 0.188 * Height
        FNz3.Left = 0.68 * Width
        FNz3.Width = 0.3 * Width
        FNz3.Height = 0.02 * Height
        FNz3.Font = New Font("Times New Roman", FS)
        FNz3.ForeColor = Color.DarkOrange
        FNz3.Visible = False
        FNz4.Top = 0.214 * Height
        FNz4.Left = 0.68 * Width
        FNz4.Width = 0.3 * Width
        FNz4.Height = 0.02 * Height
        FNz4.Font = New Font("Times New Roman", FS)
        FNz4.ForeColor = Color.DarkSeaGreen
        FNz4.Visible = False
        FNz5.Top = 0.24 * Height
        FNz5.Left = 0.68 * Width
        FNz5.Width = 0.3 * Width
        FNz5.Height = 0.02 * Height
        FNz5.Font = New Font("Times New Roman", FS)
        FNz5.ForeColor = Color.DarkMagenta
        FNz5.Visible = False
        FNz6.Top = 0.266 * Height
        FNz6.Left = 0.68 * Width
        FNz6.Width = 0.3 * Width
        FNz6.Height = 0.02 * Height
        FNz6.Font = New Font("Times New Roman", FS)
        FNz6.ForeColor = Color.DarkGreen
        FNz6.Visible = False
        FNz7.Top = 0.292 * Height
        FNz7.Left = 0.68 * Width
        FNz7.Width = 0.3 * Width
        FNz7.Height = 0.02 * Height
        FNz7.Font = New Font("Times New Roman", FS)
        FNz7.ForeColor = Color.DarkKhaki
        FNz7.Visible = False
        FNz8.Top = 0.318 * Height
        FNz8.Left = 0.68 * Width
        FNz8.Width = 0.3 * Width
        FNz8.Height = 0.02 * Height
        FNz8.Font = New Font("Times New Roman", FS)
        FNz8.ForeColor = Color.MediumOrchid
        FNz8.Visible = False
        FNz9.Top = 0.344 * Height
        FNz9.Left = 0.68 * Width
        FNz9.Width = 0.3 * Width
        FNz9.Height = 0.02 * Height
        FNz9.Font = New Font("Times New Roman", FS)
        FNz9.ForeColor = Color.DimGray
        FNz9.Visible = False
        FNz10.Top = 0.37 * Height
        FNz10.Left = 0.68 * Width
        FNz10.Width = 0.3 * Width
        FNz10.Height = 0.02 * Height
        FNz10.Font = New Font("Times New Roman", FS)
        FNz10.ForeColor = Color.DarkSalmon
        FNz10.Visible = False

        ButtonReturn.Top = 0.89 * Height
        ButtonReturn.Left = 0.8 * Width
        ButtonReturn.Width = 0.15 * Width
        ButtonReturn.Height = 0.04 * Height
        ButtonReturn.Font = New Font("Times New Roman", FS1)

        ButtonStyle.Top = 0.45 * Height
        ButtonStyle.Left = 0.67 * Width
        ButtonStyle.Width = 0.23 * Width
        ButtonStyle.Height = 0.04 * Height
        ButtonStyle.Font = New Font("Times New Roman", FS1)
        ButtonStyle.Text = "Display only points"

        ' PB2W and PB2H are kept so the Activated handler can make its scale bitmap the same size
        ' as PictureBox2.
        PB2W = 0.32 * Width
        PB2H = 0.02 * Height

        PictureBox2.Top = 0.83 * Height
        PictureBox2.Left = 0.66 * Width
        PictureBox2.Width = PB2W
        PictureBox2.Height = PB2H

        ' The LabNS labels get only a left edge and a size here, and the LabEWU and LabEWO labels
        ' only a size; all of them start hidden.
        LabNS0.Left = 0.002 * Width
        LabNS0.Width = 0.045 * Width
        LabNS0.Height = 0.02 * Height
        LabNS0.Font = New Font("Times New Roman", FS)
        LabNS0.Visible = False

        LabNS1.Left = 0.002 * Width
        LabNS1.Width = 0.045 * Width
        LabNS1.Height = 0.02 * Height
        LabNS1.Font = New Font("Times New Roman", FS)
        LabNS1.Visible = False
        LabNS2.Left = 0.002 * Width
        LabNS2.Width = 0.045 * Width
        LabNS2.Height = 0.02 * Height
        LabNS2.Font = New Font("Times New Roman", FS)
        LabNS2.Visible = False
        LabNS3.Left = 0.002 * Width
        LabNS3.Width = 0.045 * Width
        LabNS3.Height = 0.02 * Height
        LabNS3.Font = New Font("Times New Roman", FS)
        LabNS3.Visible = False
        LabNS4.Left = 0.002 * Width
        LabNS4.Width = 0.045 * Width
        LabNS4.Height = 0.02 * Height
        LabNS4.Font = New Font("Times New Roman", FS)
        LabNS4.Visible = False
        LabNS5.Left = 0.002 * Width
        LabNS5.Width = 0.045 * Width
        LabNS5.Height = 0.02 * Height
        LabNS5.Font = New Font("Times New Roman", FS)
        LabNS5.Visible = False
        LabNS6.Left = 0.002 * Width
        LabNS6.Width = 0.045 * Width
        LabNS6.Height = 0.02 * Height
        LabNS6.Font = New Font("Times New Roman", FS)
        LabNS6.Visible = False
        LabNS7.Left = 0.002 * Width
        LabNS7.Width = 0.045 * Width
        LabNS7.Height = 0.02 * Height
        LabNS7.Font = New Font("Times New Roman", FS)
        LabNS7.Visible = False
        LabNS8.Left = 0.002 * Width
        LabNS8.Width = 0.045 * Width
        LabNS8.Height = 0.02 * Height
        LabNS8.Font = New Font("Times New Roman", FS)
        LabNS8.Visible = False
        LabNS9.Left = 0.002 * Width
        LabNS9.Width = 0.045 * Width
        LabNS9.Height = 0.02 * Height
        LabNS9.Font = New Font("Times New Roman", FS)
        LabNS9.Visible = False
        LabNS10.Left = 0.002 * Width
        LabNS10.Width = 0.045 * Width
        LabNS10.Height = 0.02 * Height
        LabNS10.Font = New Font("Times New Roman", FS)
        LabNS10.Visible = False
        LabNS11.Left = 0.002 * Width
        LabNS11.Width = 0.045 * Width
        LabNS11.Height = 0.02 * Height
        LabNS11.Font = New Font("Times New Roman", FS)
        LabNS11.Visible = False
        LabNS12.Left = 0.002 * Width
        LabNS12.Width = 0.045 * Width
        LabNS12.Height = 0.02 * Height
        LabNS12.Font = New Font("Times New Roman", FS)
        LabNS12.Visible = False
        LabNS13.Left = 0.002 * Width
        LabNS13.Width = 0.045 * Width
        LabNS13.Height = 0.02 * Height
        LabNS13.Font = New Font("Times New Roman", FS)
        LabNS13.Visible = False
        LabNS14.Left = 0.002 * Width
        LabNS14.Width = 0.045 * Width
        LabNS14.Height = 0.02 * Height
        LabNS14.Font = New Font("Times New Roman", FS)
        LabNS14.Visible = False
        LabNS15.Left = 0.002 * Width
        LabNS15.Width = 0.045 * Width
        LabNS15.Height = 0.02 * Height
        LabNS15.Font = New Font("Times New Roman", FS)
        LabNS15.Visible = False

        LabEWU0.Width = 0.055 * Width
        LabEWU0.Height = 0.02 * Height
        LabEWU0.Font = New Font("Times New Roman", FS)
        LabEWU0.Visible = False
        LabEWU1.Width = 0.055 * Width
        LabEWU1.Height = 0.02 * Height
        LabEWU1.Font = New Font("Times New Roman", FS)
        LabEWU1.Visible = False
        LabEWU2.Width = 0.055 * Width
        LabEWU2.Height = 0.02 * Height
        LabEWU2.Font = New Font("Times New Roman", FS)
        LabEWU2.Visible = False
        LabEWU3.Width = 0.055 * Width
        LabEWU3.Height = 0.02 * Height
        LabEWU3.Font = New Font("Times New Roman", FS)
        LabEWU3.Visible = False
        LabEWU4.Width = 0.055 * Width
        LabEWU4.Height = 0.02 * Height
        LabEWU4.Font = New Font("Times New Roman", FS)
        LabEWU4.Visible = False
        LabEWU5.Width = 0.055 * Width
        LabEWU5.Height = 0.02 * Height
        LabEWU5.Font = New Font("Times New Roman", FS)
        LabEWU5.Visible = False
        LabEWU6.Width = 0.055 * Width
        LabEWU6.Height = 0.02 * Height
        LabEWU6.Font = New Font("Times New Roman", FS)
        LabEWU6.Visible = False
        LabEWU7.Width = 0.055 * Width
        LabEWU7.Height = 0.02 * Height
        LabEWU7.Font = New Font("Times New Roman", FS)
        LabEWU7.Visible = False
        LabEWU8.Width = 0.055 * Width
        LabEWU8.Height = 0.02 * Height
        LabEWU8.Font = New Font("Times New Roman", FS)
        LabEWU8.Visible = False
        LabEWU9.Width = 0.055 * Width
        LabEWU9.Height = 0.02 * Height
        LabEWU9.Font = New Font("Times New Roman", FS)
        LabEWU9.Visible = False
        LabEWU10.Width = 0.055 * Width
        LabEWU10.Height = 0.02 * Height
        LabEWU10.Font = New Font("Times New Roman", FS)
        LabEWU10.Visible = False
        LabEWU11.Width = 0.055 * Width
        LabEWU11.Height = 0.02 * Height
        LabEWU11.Font = New Font("Times New Roman", FS)
        LabEWU11.Visible = False
        LabEWU12.Width = 0.055 * Width
        LabEWU12.Height = 0.02 * Height
        LabEWU12.Font = New Font("Times New Roman", FS)
        LabEWU12.Visible = False
        LabEWU13.Width = 0.055 * Width
        LabEWU13.Height = 0.02 * Height
        LabEWU13.Font = New Font("Times New Roman", FS)
        LabEWU13.Visible = False
        LabEWU14.Width = 0.055 * Width
        LabEWU14.Height = 0.02 * Height
        LabEWU14.Font = New Font("Times New Roman", FS)
        LabEWU14.Visible = False
        LabEWU15.Width = 0.055 * Width
        LabEWU15.Height = 0.02 * Height
        LabEWU15.Font = New Font("Times New Roman", FS)
        LabEWU15.Visible = False

        LabEWO0.Width = 0.055 * Width
        LabEWO0.Height = 0.02 * Height
        LabEWO0.Font = New Font("Times New Roman", FS)
        LabEWO0.Visible = False
        LabEWO1.Width = 0.055 * Width
        LabEWO1.Height = 0.02 * Height
        LabEWO1.Font = New Font("Times New Roman", FS)
        LabEWO1.Visible = False
        LabEWO2.Width = 0.055 * Width
        LabEWO2.Height = 0.02 * Height
        LabEWO2.Font = New Font("Times New Roman", FS)
        LabEWO2.Visible = False
        LabEWO3.Width = 0.055 * Width
        LabEWO3.Height = 0.02 * Height
        LabEWO3.Font = New Font("Times New Roman", FS)
        LabEWO3.Visible = False
        LabEWO4.Width = 0.055 * Width
        LabEWO4.Height = 0.02 * Height
        LabEWO4.Font = New Font("Times New Roman", FS)
        LabEWO4.Visible = False
        LabEWO5.Width = 0.055 * Width
        LabEWO5.Height = 0.02 * Height
        LabEWO5.Font = New Font("Times New Roman", FS)
        LabEWO5.Visible = False
        LabEWO6.Width = 0.055 * Width
        LabEWO6.Height = 0.02 * Height
        LabEWO6.Font = New Font("Times New Roman", FS)
        LabEWO6.Visible = False
        LabEWO7.Width = 0.055 * Width
        LabEWO7.Height = 0.02 * Height
        LabEWO7.Font = New Font("Times New Roman", FS)
        LabEWO7.Visible = False
        LabEWO8.Width = 0.055 * Width
        LabEWO8.Height = 0.02 * Height
        LabEWO8.Font = New Font("Times New Roman", FS)
        LabEWO8.Visible = False
        LabEWO9.Width = 0.055 * Width
        LabEWO9.Height = 0.02 * Height
        LabEWO9.Font = New Font("Times New Roman", FS)
        LabEWO9.Visible = False
        LabEWO10.Width = 0.055 * Width
        LabEWO10.Height = 0.02 * Height
        LabEWO10.Font = New Font("Times New Roman", FS)
        LabEWO10.Visible = False
        LabEWO11.Width = 0.055 * Width
        LabEWO11.Height = 0.02 * Height
        LabEWO11.Font = New Font("Times New Roman", FS)
        LabEWO11.Visible = False
        LabEWO12.Width = 0.055 * Width
        LabEWO12.Height = 0.02 * Height
        LabEWO12.Font = New Font("Times New Roman", FS)
        LabEWO12.Visible = False
        LabEWO13.Width = 0.055 * Width
        LabEWO13.Height = 0.02 * Height
        LabEWO13.Font = New Font("Times New Roman", FS)
        LabEWO13.Visible = False
        LabEWO14.Width = 0.055 * Width
        LabEWO14.Height = 0.02 * Height
        LabEWO14.Font = New Font("Times New Roman", FS)
        LabEWO14.Visible = False
        LabEWO15.Width = 0.055 * Width
        LabEWO15.Height = 0.02 * Height
        LabEWO15.Font = New Font("Times New Roman", FS)
        LabEWO15.Visible = False

        ' The frame is inset from the text column at px and from the bottom at py. Example on a
        ' 1600 by 900 area: px is 1040, Pxa 87 and Pxe 1032, so x_pix is 945; Pya is 97, py 810
        ' and Pye 802, so y_pix is 705.
        px = 0.65 * Width  'distance Pxa Text and name of map (x)
        py = 0.9 * Height  'same (y)
        Pxa = 0.05 * Width + 7  'x-left top corner
        Pya = 0.1 * Height + 7 'y
        Pxe = px - 8  'x-right bottom corner
        Pye = py - 8 'y
        x_pix = Pxe - Pxa  'x-pixels
        y_pix = Pye - Pya  'y-pixels

        ' PLoaded is set last, so the Activated handler draws only after the frame and PictureBox2
        ' sizes exist.
        PLoaded = True
    End Sub
    Private Sub ButtonReturn_Click(sender As Object, e As EventArgs) Handles ButtonReturn.Click
        'This button returns to the procedure Show Picture.
        'It calls the frmSelection form,or stops the program in case of Module use
        Application.DoEvents()
        ' WithArgs picks the path. When it is False, frmSelection is shown before this form
        ' closes, so a form stays open; when it is True, End stops the process at once.
        If WithArgs = False Then
            frmSelection.Show()
            Me.Close()
        Else
            End
        End If

    End Sub
    Private Sub frmPicture_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        Dim xMD As Integer
        Dim yMD As Integer
        xMD = e.Location.X
        yMD = e.Location.Y

        ' Clicks count only strictly inside the frame, so the border pixels and everything outside
        ' are ignored. MouseEn blocks both zoom directions while the picture is being saved or
        ' printed.
        If xMD > Pxa And xMD < Pxe And yMD > Pya And yMD < Pye Then


            If e.Button = MouseButtons.Left Then
                If MouseEn = True Then Zoom_in()
            End If

            If e.Button = MouseButtons.Right Then
                If MouseEn = True Then Zoom_out()
            End If

        End If

    End Sub
    Private Sub frmPicture_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        'shows the Mouse positions in the picture
        Dim xM As Integer
        Dim yM As Integer

        ' Moves are ignored while a picture is being drawn (PDone False) or while mouse input is
        ' off (MouseEn False).
        If PDone = False Or MouseEn = False Then Exit Sub
        xM = e.Location.X
        yM = e.Location.Y

        If xM < Pxe And xM > Pxa And yM < Pye And yM > Pya Then
            ' MouseR records that frmMouseValues is already shown, so Show is called only on the
            ' first move into the frame. Leaving the frame hides the window and clears MouseR, so
            ' the next entry shows it again.
            If MouseR = True Then
                Mouse_Values(xM, yM)
            Else
                If PDone = True Then frmMouseValues.Show()
                MouseR = True
                Mouse_Values(xM, yM)
            End If
        Else
            frmMouseValues.Hide()
            MouseR = False
        End If


    End Sub
    Private Sub ButtonStyle_Click(sender As Object, e As EventArgs) Handles ButtonStyle.Click


        Dim x0, y0, ab1, d As Integer
        Dim Zoom As Single
        Dim y_pix1 As Integer

        ' Sty alternates between 1 and 2, and the button caption changes with it; Load starts the
        ' caption at "Display only points".
        If Sty = 1 Then
            ButtonStyle.Text = "Display as lines"
            Sty = 2
        Else
            ButtonStyle.Text = "Display only points"
            Sty = 1
        End If
        ' Refresh clears the form drawings, so the frame, labels and lines are all drawn again
        ' below in the new style.
        Refresh()

        ' Repeats the Activated handler's scale rounding, so for the same Pixel_km the bar matches
        ' the one already in the PB2 image.
        y_pix1 = PictureBox2.Width - 0.02 * Me.Width
        Zoom = y_pix1 * Pixel_km
        If Zoom < 0.2 Then Zoom = 0.1
        If Zoom >= 0.2 And Zoom < 0.5 Then Zoom = 0.2
        If Zoom >= 0.5 And Zoom < 1 Then Zoom = 0.5
        If Zoom >= 1 And Zoom < 2 Then Zoom = 1
        If Zoom >= 2 And Zoom < 5 Then Zoom = 2
        If Zoom >= 5 And Zoom < 10 Then Zoom = 5
        If Zoom >= 10 And Zoom < 20 Then Zoom = 10
        If Zoom >= 20 And Zoom < 50 Then Zoom = 20
        If Zoom >= 50 And Zoom < 100 Then Zoom = 50
        If Zoom >= 100 And Zoom < 200 Then Zoom = 100
        If Zoom >= 200 And Zoom < 500 Then Zoom = 200
        If Zoom >= 500 And Zoom < 1000 Then Zoom = 500
        If Zoom >= 1000 Then Zoom = 1000

        x0 = PictureBox2.Width
        y0 = PictureBox2.Height


        ab1 = Zoom / Pixel_km
        x0 = (x0 - ab1) / 2
        d = y0 / 2

        ' Here the bar is drawn directly onto the PictureBox2 surface, on top of the image the
        ' Activated handler stored, rather than into a bitmap.
        PictureBox2.CreateGraphics.DrawLine(Pens.Black, x0, d, x0 + ab1, d)
        PictureBox2.CreateGraphics.DrawLine(Pens.Black, x0, d - 5, x0, d + 5)
        PictureBox2.CreateGraphics.DrawLine(Pens.Black, x0 + ab1, d - 5, x0 + ab1, d + 5)


        'rechteck
        CreateGraphics.DrawLine(Pens.Black, Int(Pxa), Int(Pya), Int(Pxa), Int(Pye))
        CreateGraphics.DrawLine(Pens.Black, Pxa, Pye, Pxe, Pye)
        CreateGraphics.DrawLine(Pens.Black, Pxe, Pye, Pxe, Pya)

        CreateGraphics.DrawLine(Pens.Black, Pxe, Pya, Pxa, Pya)
        Application.DoEvents()

        Labeling()
        DrawLine()
        Application.DoEvents()
        ' Any open mouse-value window is hidden after the redraw and MouseR cleared, so the next
        ' move inside the frame reopens it.
        If frmMouseValues.Visible = True Then
            frmMouseValues.Hide()
            MouseR = False
        End If

    End Sub
    Private Sub ExitProgramToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitProgramToolStripMenuItem.Click
        ' End after Close stops the whole process, whatever other forms are open.
        Close()
        End
    End Sub
    Private Sub SavePoctureAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavePoctureAsToolStripMenuItem.Click
        'saves the picture by calling the form frmPictureFilename
        MouseEn = False
        PB3()

        frmPictureFilename.Show()


    End Sub
    Private Sub PrintPictureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintPictureToolStripMenuItem.Click
        'Prints the Picture


        MouseEn = False
        PB3()

        If PrintDialog1.ShowDialog = DialogResult.OK Then

            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings

            ' Margins are in hundredths of an inch, so 25 is a quarter inch on each side. Print
            ' raises PrintPage, which draws the PictureBox3 copy.
            PrintDocument1.DefaultPageSettings.Landscape = True
            PrintDocument1.DefaultPageSettings.Margins.Left = 25
            PrintDocument1.DefaultPageSettings.Margins.Right = 25
            PrintDocument1.DefaultPageSettings.Margins.Top = 25
            PrintDocument1.DefaultPageSettings.Margins.Bottom = 25
            PrintDocument1.Print()


        End If
        MouseR = False
        MouseEn = True

    End Sub
    ''' <summary>
    ''' Captures what the screen shows at the form's position into PictureBox3, so the form must be
    ''' on screen and uncovered when this runs. The capture origin and size are the form's bounds
    ''' shifted by fixed offsets.
    ''' </summary>
    Private Sub PB3()
        'makes a copy of the Picture (PictureBox3) in order to save it or to print it.

        Dim x, y, PBW, PBH As Integer

        x = Left + 8
        y = Top + 55
        PBW = Width - 25
        PBH = Height - 63

        ' The mouse-value window is closed, and the return button, style button and help labels
        ' are hidden, so none of them is copied with the map.
        If frmMouseValues.Visible = True Then frmMouseValues.Close()



        ButtonReturn.Visible = False
        ButtonStyle.Visible = False
        Label6.Visible = False
        Label7.Visible = False


        Dim screenGrab As Bitmap = New Bitmap(PBW, PBH)
        Using g As Graphics = Graphics.FromImage(screenGrab)

            g.CopyFromScreen(x, y, 0, 0, New Size(PBW, PBH))
        End Using
        PictureBox3.Image = screenGrab


        ' The style button's visibility is restored by the same SelOpt rule as in the Activated
        ' handler, not to whatever state it had before.
        ButtonReturn.Visible = True
        ButtonStyle.Visible = (SelOpt = 2 Or SelOpt = 4)
        Label6.Visible = True
        Label7.Visible = True

        Application.DoEvents()

    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Application.DoEvents()

        ' The copy made by PB3 is stretched to fill the margin rectangle, so its aspect ratio
        ' follows the page rather than the capture. HasMorePages is never set, so only one page
        ' prints.
        Dim g As Graphics = e.Graphics
        Dim image As Image = PictureBox3.Image

        ' Printing image
        Dim area As New Rectangle(e.MarginBounds.Left, e.MarginBounds.Top, e.MarginBounds.Width, e.MarginBounds.Height)
        g.DrawImage(image, area)
        ' e.Graphics belongs to the print controller, which still uses it to end the page, so it is
        ' not disposed here.
    End Sub


End Class
