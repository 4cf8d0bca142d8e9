<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPicture
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPicture))
        Me.LabNS0 = New System.Windows.Forms.Label()
        Me.LabNS1 = New System.Windows.Forms.Label()
        Me.LabNS2 = New System.Windows.Forms.Label()
        Me.LabNS3 = New System.Windows.Forms.Label()
        Me.LabNS4 = New System.Windows.Forms.Label()
        Me.LabNS5 = New System.Windows.Forms.Label()
        Me.LabNS6 = New System.Windows.Forms.Label()
        Me.LabNS7 = New System.Windows.Forms.Label()
        Me.LabNS8 = New System.Windows.Forms.Label()
        Me.LabNS9 = New System.Windows.Forms.Label()
        Me.LabNS10 = New System.Windows.Forms.Label()
        Me.LabNS11 = New System.Windows.Forms.Label()
        Me.LabNS12 = New System.Windows.Forms.Label()
        Me.LabNS13 = New System.Windows.Forms.Label()
        Me.LabNS14 = New System.Windows.Forms.Label()
        Me.LabNS15 = New System.Windows.Forms.Label()
        Me.LabEWU0 = New System.Windows.Forms.Label()
        Me.LabEWU1 = New System.Windows.Forms.Label()
        Me.LabEWU2 = New System.Windows.Forms.Label()
        Me.LabEWU3 = New System.Windows.Forms.Label()
        Me.LabEWU4 = New System.Windows.Forms.Label()
        Me.LabEWU5 = New System.Windows.Forms.Label()
        Me.LabEWU6 = New System.Windows.Forms.Label()
        Me.LabEWU7 = New System.Windows.Forms.Label()
        Me.LabEWU8 = New System.Windows.Forms.Label()
        Me.LabEWU9 = New System.Windows.Forms.Label()
        Me.LabEWU10 = New System.Windows.Forms.Label()
        Me.LabEWU11 = New System.Windows.Forms.Label()
        Me.LabEWU12 = New System.Windows.Forms.Label()
        Me.LabEWU13 = New System.Windows.Forms.Label()
        Me.LabEWU14 = New System.Windows.Forms.Label()
        Me.LabEWU15 = New System.Windows.Forms.Label()
        Me.LabEWO0 = New System.Windows.Forms.Label()
        Me.LabEWO1 = New System.Windows.Forms.Label()
        Me.LabEWO2 = New System.Windows.Forms.Label()
        Me.LabEWO3 = New System.Windows.Forms.Label()
        Me.LabEWO4 = New System.Windows.Forms.Label()
        Me.LabEWO5 = New System.Windows.Forms.Label()
        Me.LabEWO6 = New System.Windows.Forms.Label()
        Me.LabEWO7 = New System.Windows.Forms.Label()
        Me.LabEWO8 = New System.Windows.Forms.Label()
        Me.LabEWO9 = New System.Windows.Forms.Label()
        Me.LabEWO10 = New System.Windows.Forms.Label()
        Me.LabEWO11 = New System.Windows.Forms.Label()
        Me.LabEWO12 = New System.Windows.Forms.Label()
        Me.LabEWO13 = New System.Windows.Forms.Label()
        Me.LabEWO14 = New System.Windows.Forms.Label()
        Me.LabEWO15 = New System.Windows.Forms.Label()
        Me.FNz0 = New System.Windows.Forms.Label()
        Me.FNz1 = New System.Windows.Forms.Label()
        Me.FNz2 = New System.Windows.Forms.Label()
        Me.FNz3 = New System.Windows.Forms.Label()
        Me.FNz4 = New System.Windows.Forms.Label()
        Me.FNz5 = New System.Windows.Forms.Label()
        Me.FNz6 = New System.Windows.Forms.Label()
        Me.FNz7 = New System.Windows.Forms.Label()
        Me.FNz8 = New System.Windows.Forms.Label()
        Me.FNz9 = New System.Windows.Forms.Label()
        Me.FNz10 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ButtonStyle = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ButtonReturn = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ExitProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPictureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SavePoctureAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabNS0
        '
        Me.LabNS0.AutoSize = True
        Me.LabNS0.Location = New System.Drawing.Point(110, 102)
        Me.LabNS0.Name = "LabNS0"
        Me.LabNS0.Size = New System.Drawing.Size(57, 17)
        Me.LabNS0.TabIndex = 0
        Me.LabNS0.Text = "LabNS0"
        '
        'LabNS1
        '
        Me.LabNS1.AutoSize = True
        Me.LabNS1.Location = New System.Drawing.Point(110, 119)
        Me.LabNS1.Name = "LabNS1"
        Me.LabNS1.Size = New System.Drawing.Size(57, 17)
        Me.LabNS1.TabIndex = 1
        Me.LabNS1.Text = "LabNS1"
        '
        'LabNS2
        '
        Me.LabNS2.AutoSize = True
        Me.LabNS2.Location = New System.Drawing.Point(0, 34)
        Me.LabNS2.Name = "LabNS2"
        Me.LabNS2.Size = New System.Drawing.Size(57, 17)
        Me.LabNS2.TabIndex = 2
        Me.LabNS2.Text = "LabNS2"
        '
        'LabNS3
        '
        Me.LabNS3.AutoSize = True
        Me.LabNS3.Location = New System.Drawing.Point(0, 51)
        Me.LabNS3.Name = "LabNS3"
        Me.LabNS3.Size = New System.Drawing.Size(57, 17)
        Me.LabNS3.TabIndex = 3
        Me.LabNS3.Text = "LabNS3"
        '
        'LabNS4
        '
        Me.LabNS4.AutoSize = True
        Me.LabNS4.Location = New System.Drawing.Point(0, 68)
        Me.LabNS4.Name = "LabNS4"
        Me.LabNS4.Size = New System.Drawing.Size(57, 17)
        Me.LabNS4.TabIndex = 4
        Me.LabNS4.Text = "LabNS4"
        '
        'LabNS5
        '
        Me.LabNS5.AutoSize = True
        Me.LabNS5.Location = New System.Drawing.Point(0, 85)
        Me.LabNS5.Name = "LabNS5"
        Me.LabNS5.Size = New System.Drawing.Size(57, 17)
        Me.LabNS5.TabIndex = 5
        Me.LabNS5.Text = "LabNS5"
        '
        'LabNS6
        '
        Me.LabNS6.AutoSize = True
        Me.LabNS6.Location = New System.Drawing.Point(0, 102)
        Me.LabNS6.Name = "LabNS6"
        Me.LabNS6.Size = New System.Drawing.Size(57, 17)
        Me.LabNS6.TabIndex = 6
        Me.LabNS6.Text = "LabNS6"
        '
        'LabNS7
        '
        Me.LabNS7.AutoSize = True
        Me.LabNS7.Location = New System.Drawing.Point(0, 119)
        Me.LabNS7.Name = "LabNS7"
        Me.LabNS7.Size = New System.Drawing.Size(57, 17)
        Me.LabNS7.TabIndex = 7
        Me.LabNS7.Text = "LabNS7"
        '
        'LabNS8
        '
        Me.LabNS8.AutoSize = True
        Me.LabNS8.Location = New System.Drawing.Point(0, 136)
        Me.LabNS8.Name = "LabNS8"
        Me.LabNS8.Size = New System.Drawing.Size(57, 17)
        Me.LabNS8.TabIndex = 8
        Me.LabNS8.Text = "LabNS8"
        '
        'LabNS9
        '
        Me.LabNS9.AutoSize = True
        Me.LabNS9.Location = New System.Drawing.Point(0, 153)
        Me.LabNS9.Name = "LabNS9"
        Me.LabNS9.Size = New System.Drawing.Size(57, 17)
        Me.LabNS9.TabIndex = 9
        Me.LabNS9.Text = "LabNS9"
        '
        'LabNS10
        '
        Me.LabNS10.AutoSize = True
        Me.LabNS10.Location = New System.Drawing.Point(0, 170)
        Me.LabNS10.Name = "LabNS10"
        Me.LabNS10.Size = New System.Drawing.Size(64, 17)
        Me.LabNS10.TabIndex = 10
        Me.LabNS10.Text = "LabNS10"
        '
        'LabNS11
        '
        Me.LabNS11.AutoSize = True
        Me.LabNS11.Location = New System.Drawing.Point(0, 187)
        Me.LabNS11.Name = "LabNS11"
        Me.LabNS11.Size = New System.Drawing.Size(63, 17)
        Me.LabNS11.TabIndex = 11
        Me.LabNS11.Text = "LabNS11"
        '
        'LabNS12
        '
        Me.LabNS12.AutoSize = True
        Me.LabNS12.Location = New System.Drawing.Point(0, 204)
        Me.LabNS12.Name = "LabNS12"
        Me.LabNS12.Size = New System.Drawing.Size(64, 17)
        Me.LabNS12.TabIndex = 12
        Me.LabNS12.Text = "LabNS12"
        '
        'LabNS13
        '
        Me.LabNS13.AutoSize = True
        Me.LabNS13.Location = New System.Drawing.Point(0, 221)
        Me.LabNS13.Name = "LabNS13"
        Me.LabNS13.Size = New System.Drawing.Size(64, 17)
        Me.LabNS13.TabIndex = 13
        Me.LabNS13.Text = "LabNS13"
        '
        'LabNS14
        '
        Me.LabNS14.AutoSize = True
        Me.LabNS14.Location = New System.Drawing.Point(-1, 261)
        Me.LabNS14.Name = "LabNS14"
        Me.LabNS14.Size = New System.Drawing.Size(64, 17)
        Me.LabNS14.TabIndex = 14
        Me.LabNS14.Text = "LabNS14"
        '
        'LabNS15
        '
        Me.LabNS15.AutoSize = True
        Me.LabNS15.Location = New System.Drawing.Point(-1, 295)
        Me.LabNS15.Name = "LabNS15"
        Me.LabNS15.Size = New System.Drawing.Size(64, 17)
        Me.LabNS15.TabIndex = 15
        Me.LabNS15.Text = "LabNS15"
        '
        'LabEWU0
        '
        Me.LabEWU0.AutoSize = True
        Me.LabEWU0.Location = New System.Drawing.Point(159, 244)
        Me.LabEWU0.Name = "LabEWU0"
        Me.LabEWU0.Size = New System.Drawing.Size(72, 17)
        Me.LabEWU0.TabIndex = 16
        Me.LabEWU0.Text = "LabEWU0"
        '
        'LabEWU1
        '
        Me.LabEWU1.AutoSize = True
        Me.LabEWU1.Location = New System.Drawing.Point(148, 261)
        Me.LabEWU1.Name = "LabEWU1"
        Me.LabEWU1.Size = New System.Drawing.Size(72, 17)
        Me.LabEWU1.TabIndex = 17
        Me.LabEWU1.Text = "LabEWU1"
        '
        'LabEWU2
        '
        Me.LabEWU2.AutoSize = True
        Me.LabEWU2.Location = New System.Drawing.Point(141, 278)
        Me.LabEWU2.Name = "LabEWU2"
        Me.LabEWU2.Size = New System.Drawing.Size(72, 17)
        Me.LabEWU2.TabIndex = 18
        Me.LabEWU2.Text = "LabEWU2"
        '
        'LabEWU3
        '
        Me.LabEWU3.AutoSize = True
        Me.LabEWU3.Location = New System.Drawing.Point(148, 295)
        Me.LabEWU3.Name = "LabEWU3"
        Me.LabEWU3.Size = New System.Drawing.Size(72, 17)
        Me.LabEWU3.TabIndex = 19
        Me.LabEWU3.Text = "LabEWU3"
        '
        'LabEWU4
        '
        Me.LabEWU4.AutoSize = True
        Me.LabEWU4.Location = New System.Drawing.Point(141, 312)
        Me.LabEWU4.Name = "LabEWU4"
        Me.LabEWU4.Size = New System.Drawing.Size(72, 17)
        Me.LabEWU4.TabIndex = 20
        Me.LabEWU4.Text = "LabEWU4"
        '
        'LabEWU5
        '
        Me.LabEWU5.AutoSize = True
        Me.LabEWU5.Location = New System.Drawing.Point(147, 329)
        Me.LabEWU5.Name = "LabEWU5"
        Me.LabEWU5.Size = New System.Drawing.Size(72, 17)
        Me.LabEWU5.TabIndex = 21
        Me.LabEWU5.Text = "LabEWU5"
        '
        'LabEWU6
        '
        Me.LabEWU6.AutoSize = True
        Me.LabEWU6.Location = New System.Drawing.Point(140, 346)
        Me.LabEWU6.Name = "LabEWU6"
        Me.LabEWU6.Size = New System.Drawing.Size(72, 17)
        Me.LabEWU6.TabIndex = 22
        Me.LabEWU6.Text = "LabEWU6"
        '
        'LabEWU7
        '
        Me.LabEWU7.AutoSize = True
        Me.LabEWU7.Location = New System.Drawing.Point(148, 363)
        Me.LabEWU7.Name = "LabEWU7"
        Me.LabEWU7.Size = New System.Drawing.Size(72, 17)
        Me.LabEWU7.TabIndex = 23
        Me.LabEWU7.Text = "LabEWU7"
        '
        'LabEWU8
        '
        Me.LabEWU8.AutoSize = True
        Me.LabEWU8.Location = New System.Drawing.Point(140, 380)
        Me.LabEWU8.Name = "LabEWU8"
        Me.LabEWU8.Size = New System.Drawing.Size(72, 17)
        Me.LabEWU8.TabIndex = 24
        Me.LabEWU8.Text = "LabEWU8"
        '
        'LabEWU9
        '
        Me.LabEWU9.AutoSize = True
        Me.LabEWU9.Location = New System.Drawing.Point(141, 397)
        Me.LabEWU9.Name = "LabEWU9"
        Me.LabEWU9.Size = New System.Drawing.Size(72, 17)
        Me.LabEWU9.TabIndex = 25
        Me.LabEWU9.Text = "LabEWU9"
        '
        'LabEWU10
        '
        Me.LabEWU10.AutoSize = True
        Me.LabEWU10.Location = New System.Drawing.Point(140, 414)
        Me.LabEWU10.Name = "LabEWU10"
        Me.LabEWU10.Size = New System.Drawing.Size(79, 17)
        Me.LabEWU10.TabIndex = 26
        Me.LabEWU10.Text = "LabEWU10"
        '
        'LabEWU11
        '
        Me.LabEWU11.AutoSize = True
        Me.LabEWU11.Location = New System.Drawing.Point(141, 431)
        Me.LabEWU11.Name = "LabEWU11"
        Me.LabEWU11.Size = New System.Drawing.Size(78, 17)
        Me.LabEWU11.TabIndex = 27
        Me.LabEWU11.Text = "LabEWU11"
        '
        'LabEWU12
        '
        Me.LabEWU12.AutoSize = True
        Me.LabEWU12.Location = New System.Drawing.Point(141, 448)
        Me.LabEWU12.Name = "LabEWU12"
        Me.LabEWU12.Size = New System.Drawing.Size(79, 17)
        Me.LabEWU12.TabIndex = 28
        Me.LabEWU12.Text = "LabEWU12"
        '
        'LabEWU13
        '
        Me.LabEWU13.AutoSize = True
        Me.LabEWU13.Location = New System.Drawing.Point(141, 468)
        Me.LabEWU13.Name = "LabEWU13"
        Me.LabEWU13.Size = New System.Drawing.Size(79, 17)
        Me.LabEWU13.TabIndex = 29
        Me.LabEWU13.Text = "LabEWU13"
        '
        'LabEWU14
        '
        Me.LabEWU14.AutoSize = True
        Me.LabEWU14.Location = New System.Drawing.Point(141, 485)
        Me.LabEWU14.Name = "LabEWU14"
        Me.LabEWU14.Size = New System.Drawing.Size(79, 17)
        Me.LabEWU14.TabIndex = 30
        Me.LabEWU14.Text = "LabEWU14"
        '
        'LabEWU15
        '
        Me.LabEWU15.AutoSize = True
        Me.LabEWU15.Location = New System.Drawing.Point(141, 504)
        Me.LabEWU15.Name = "LabEWU15"
        Me.LabEWU15.Size = New System.Drawing.Size(79, 17)
        Me.LabEWU15.TabIndex = 31
        Me.LabEWU15.Text = "LabEWU15"
        '
        'LabEWO0
        '
        Me.LabEWO0.AutoSize = True
        Me.LabEWO0.Location = New System.Drawing.Point(256, 244)
        Me.LabEWO0.Name = "LabEWO0"
        Me.LabEWO0.Size = New System.Drawing.Size(72, 17)
        Me.LabEWO0.TabIndex = 32
        Me.LabEWO0.Text = "LabEWO0"
        '
        'LabEWO1
        '
        Me.LabEWO1.AutoSize = True
        Me.LabEWO1.Location = New System.Drawing.Point(255, 261)
        Me.LabEWO1.Name = "LabEWO1"
        Me.LabEWO1.Size = New System.Drawing.Size(72, 17)
        Me.LabEWO1.TabIndex = 33
        Me.LabEWO1.Text = "LabEWO1"
        '
        'LabEWO2
        '
        Me.LabEWO2.AutoSize = True
        Me.LabEWO2.Location = New System.Drawing.Point(256, 278)
        Me.LabEWO2.Name = "LabEWO2"
        Me.LabEWO2.Size = New System.Drawing.Size(72, 17)
        Me.LabEWO2.TabIndex = 34
        Me.LabEWO2.Text = "LabEWO2"
        '
        'LabEWO3
        '
        Me.LabEWO3.AutoSize = True
        Me.LabEWO3.Location = New System.Drawing.Point(256, 295)
        Me.LabEWO3.Name = "LabEWO3"
        Me.LabEWO3.Size = New System.Drawing.Size(72, 17)
        Me.LabEWO3.TabIndex = 35
        Me.LabEWO3.Text = "LabEWO3"
        '
        'LabEWO4
        '
        Me.LabEWO4.AutoSize = True
        Me.LabEWO4.Location = New System.Drawing.Point(256, 312)
        Me.LabEWO4.Name = "LabEWO4"
        Me.LabEWO4.Size = New System.Drawing.Size(72, 17)
        Me.LabEWO4.TabIndex = 36
        Me.LabEWO4.Text = "LabEWO4"
        '
        'LabEWO5
        '
        Me.LabEWO5.AutoSize = True
        Me.LabEWO5.Location = New System.Drawing.Point(256, 329)
        Me.LabEWO5.Name = "LabEWO5"
        Me.LabEWO5.Size = New System.Drawing.Size(72, 17)
        Me.LabEWO5.TabIndex = 37
        Me.LabEWO5.Text = "LabEWO5"
        '
        'LabEWO6
        '
        Me.LabEWO6.AutoSize = True
        Me.LabEWO6.Location = New System.Drawing.Point(255, 346)
        Me.LabEWO6.Name = "LabEWO6"
        Me.LabEWO6.Size = New System.Drawing.Size(72, 17)
        Me.LabEWO6.TabIndex = 38
        Me.LabEWO6.Text = "LabEWO6"
        '
        'LabEWO7
        '
        Me.LabEWO7.AutoSize = True
        Me.LabEWO7.Location = New System.Drawing.Point(255, 363)
        Me.LabEWO7.Name = "LabEWO7"
        Me.LabEWO7.Size = New System.Drawing.Size(72, 17)
        Me.LabEWO7.TabIndex = 39
        Me.LabEWO7.Text = "LabEWO7"
        '
        'LabEWO8
        '
        Me.LabEWO8.AutoSize = True
        Me.LabEWO8.Location = New System.Drawing.Point(249, 380)
        Me.LabEWO8.Name = "LabEWO8"
        Me.LabEWO8.Size = New System.Drawing.Size(72, 17)
        Me.LabEWO8.TabIndex = 40
        Me.LabEWO8.Text = "LabEWO8"
        '
        'LabEWO9
        '
        Me.LabEWO9.AutoSize = True
        Me.LabEWO9.Location = New System.Drawing.Point(249, 397)
        Me.LabEWO9.Name = "LabEWO9"
        Me.LabEWO9.Size = New System.Drawing.Size(72, 17)
        Me.LabEWO9.TabIndex = 41
        Me.LabEWO9.Text = "LabEWO9"
        '
        'LabEWO10
        '
        Me.LabEWO10.AutoSize = True
        Me.LabEWO10.Location = New System.Drawing.Point(249, 414)
        Me.LabEWO10.Name = "LabEWO10"
        Me.LabEWO10.Size = New System.Drawing.Size(79, 17)
        Me.LabEWO10.TabIndex = 42
        Me.LabEWO10.Text = "LabEWO10"
        '
        'LabEWO11
        '
        Me.LabEWO11.AutoSize = True
        Me.LabEWO11.Location = New System.Drawing.Point(249, 431)
        Me.LabEWO11.Name = "LabEWO11"
        Me.LabEWO11.Size = New System.Drawing.Size(78, 17)
        Me.LabEWO11.TabIndex = 43
        Me.LabEWO11.Text = "LabEWO11"
        '
        'LabEWO12
        '
        Me.LabEWO12.AutoSize = True
        Me.LabEWO12.Location = New System.Drawing.Point(248, 448)
        Me.LabEWO12.Name = "LabEWO12"
        Me.LabEWO12.Size = New System.Drawing.Size(79, 17)
        Me.LabEWO12.TabIndex = 44
        Me.LabEWO12.Text = "LabEWO12"
        '
        'LabEWO13
        '
        Me.LabEWO13.AutoSize = True
        Me.LabEWO13.Location = New System.Drawing.Point(248, 468)
        Me.LabEWO13.Name = "LabEWO13"
        Me.LabEWO13.Size = New System.Drawing.Size(79, 17)
        Me.LabEWO13.TabIndex = 45
        Me.LabEWO13.Text = "LabEWO13"
        '
        'LabEWO14
        '
        Me.LabEWO14.AutoSize = True
        Me.LabEWO14.Location = New System.Drawing.Point(248, 485)
        Me.LabEWO14.Name = "LabEWO14"
        Me.LabEWO14.Size = New System.Drawing.Size(79, 17)
        Me.LabEWO14.TabIndex = 46
        Me.LabEWO14.Text = "LabEWO14"
        '
        'LabEWO15
        '
        Me.LabEWO15.AutoSize = True
        Me.LabEWO15.Location = New System.Drawing.Point(248, 504)
        Me.LabEWO15.Name = "LabEWO15"
        Me.LabEWO15.Size = New System.Drawing.Size(79, 17)
        Me.LabEWO15.TabIndex = 47
        Me.LabEWO15.Text = "LabEWO15"
        '
        'FNz0
        '
        Me.FNz0.AutoSize = True
        Me.FNz0.Location = New System.Drawing.Point(265, 136)
        Me.FNz0.Name = "FNz0"
        Me.FNz0.Size = New System.Drawing.Size(40, 17)
        Me.FNz0.TabIndex = 48
        Me.FNz0.Text = "FNz0"
        '
        'FNz1
        '
        Me.FNz1.AutoSize = True
        Me.FNz1.Location = New System.Drawing.Point(265, 153)
        Me.FNz1.Name = "FNz1"
        Me.FNz1.Size = New System.Drawing.Size(40, 17)
        Me.FNz1.TabIndex = 49
        Me.FNz1.Text = "FNz1"
        '
        'FNz2
        '
        Me.FNz2.AutoSize = True
        Me.FNz2.Location = New System.Drawing.Point(345, 34)
        Me.FNz2.Name = "FNz2"
        Me.FNz2.Size = New System.Drawing.Size(40, 17)
        Me.FNz2.TabIndex = 50
        Me.FNz2.Text = "FNz2"
        '
        'FNz3
        '
        Me.FNz3.AutoSize = True
        Me.FNz3.Location = New System.Drawing.Point(345, 51)
        Me.FNz3.Name = "FNz3"
        Me.FNz3.Size = New System.Drawing.Size(40, 17)
        Me.FNz3.TabIndex = 51
        Me.FNz3.Text = "FNz3"
        '
        'FNz4
        '
        Me.FNz4.AutoSize = True
        Me.FNz4.Location = New System.Drawing.Point(345, 68)
        Me.FNz4.Name = "FNz4"
        Me.FNz4.Size = New System.Drawing.Size(40, 17)
        Me.FNz4.TabIndex = 52
        Me.FNz4.Text = "FNz4"
        '
        'FNz5
        '
        Me.FNz5.AutoSize = True
        Me.FNz5.Location = New System.Drawing.Point(345, 85)
        Me.FNz5.Name = "FNz5"
        Me.FNz5.Size = New System.Drawing.Size(40, 17)
        Me.FNz5.TabIndex = 53
        Me.FNz5.Text = "FNz5"
        '
        'FNz6
        '
        Me.FNz6.AutoSize = True
        Me.FNz6.Location = New System.Drawing.Point(345, 102)
        Me.FNz6.Name = "FNz6"
        Me.FNz6.Size = New System.Drawing.Size(40, 17)
        Me.FNz6.TabIndex = 54
        Me.FNz6.Text = "FNz6"
        '
        'FNz7
        '
        Me.FNz7.AutoSize = True
        Me.FNz7.Location = New System.Drawing.Point(345, 119)
        Me.FNz7.Name = "FNz7"
        Me.FNz7.Size = New System.Drawing.Size(40, 17)
        Me.FNz7.TabIndex = 55
        Me.FNz7.Text = "FNz7"
        '
        'FNz8
        '
        Me.FNz8.AutoSize = True
        Me.FNz8.Location = New System.Drawing.Point(345, 136)
        Me.FNz8.Name = "FNz8"
        Me.FNz8.Size = New System.Drawing.Size(40, 17)
        Me.FNz8.TabIndex = 56
        Me.FNz8.Text = "FNz8"
        '
        'FNz9
        '
        Me.FNz9.AutoSize = True
        Me.FNz9.Location = New System.Drawing.Point(345, 153)
        Me.FNz9.Name = "FNz9"
        Me.FNz9.Size = New System.Drawing.Size(40, 17)
        Me.FNz9.TabIndex = 57
        Me.FNz9.Text = "FNz9"
        '
        'FNz10
        '
        Me.FNz10.AutoSize = True
        Me.FNz10.Location = New System.Drawing.Point(345, 170)
        Me.FNz10.Name = "FNz10"
        Me.FNz10.Size = New System.Drawing.Size(47, 17)
        Me.FNz10.TabIndex = 58
        Me.FNz10.Text = "FNz10"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(950, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox1.TabIndex = 59
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(950, 69)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox2.TabIndex = 60
        Me.PictureBox2.TabStop = False
        '
        'ButtonStyle
        '
        Me.ButtonStyle.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ButtonStyle.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStyle.Location = New System.Drawing.Point(608, 136)
        Me.ButtonStyle.Name = "ButtonStyle"
        Me.ButtonStyle.Size = New System.Drawing.Size(175, 34)
        Me.ButtonStyle.TabIndex = 61
        Me.ButtonStyle.Text = "Style"
        Me.ButtonStyle.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(433, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 17)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "BORDER program"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(433, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 17)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "Label2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(792, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 17)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "Alex Sample"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(433, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 17)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "Files / colors:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(433, 170)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 17)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "Label5"
        '
        'ButtonReturn
        '
        Me.ButtonReturn.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ButtonReturn.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonReturn.Location = New System.Drawing.Point(608, 198)
        Me.ButtonReturn.Name = "ButtonReturn"
        Me.ButtonReturn.Size = New System.Drawing.Size(175, 40)
        Me.ButtonReturn.TabIndex = 67
        Me.ButtonReturn.Text = "Return"
        Me.ButtonReturn.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(433, 187)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 17)
        Me.Label6.TabIndex = 68
        Me.Label6.Text = "Label6"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(433, 204)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 17)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "Label7"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitProgramToolStripMenuItem, Me.PrintPictureToolStripMenuItem, Me.SavePoctureAsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1062, 24)
        Me.MenuStrip1.TabIndex = 70
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ExitProgramToolStripMenuItem
        '
        Me.ExitProgramToolStripMenuItem.Name = "ExitProgramToolStripMenuItem"
        Me.ExitProgramToolStripMenuItem.Size = New System.Drawing.Size(86, 20)
        Me.ExitProgramToolStripMenuItem.Text = "exit program"
        '
        'PrintPictureToolStripMenuItem
        '
        Me.PrintPictureToolStripMenuItem.Name = "PrintPictureToolStripMenuItem"
        Me.PrintPictureToolStripMenuItem.Size = New System.Drawing.Size(84, 20)
        Me.PrintPictureToolStripMenuItem.Text = "print picture"
        '
        'SavePoctureAsToolStripMenuItem
        '
        Me.SavePoctureAsToolStripMenuItem.Name = "SavePoctureAsToolStripMenuItem"
        Me.SavePoctureAsToolStripMenuItem.Size = New System.Drawing.Size(96, 20)
        Me.SavePoctureAsToolStripMenuItem.Text = "save picture as"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(760, 69)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(148, 17)
        Me.Label8.TabIndex = 71
        Me.Label8.Text = "alex.sample@mail.example"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(950, 136)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox3.TabIndex = 72
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'frmPicture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ClientSize = New System.Drawing.Size(1062, 670)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ButtonReturn)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonStyle)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.FNz10)
        Me.Controls.Add(Me.FNz9)
        Me.Controls.Add(Me.FNz8)
        Me.Controls.Add(Me.FNz7)
        Me.Controls.Add(Me.FNz6)
        Me.Controls.Add(Me.FNz5)
        Me.Controls.Add(Me.FNz4)
        Me.Controls.Add(Me.FNz3)
        Me.Controls.Add(Me.FNz2)
        Me.Controls.Add(Me.FNz1)
        Me.Controls.Add(Me.FNz0)
        Me.Controls.Add(Me.LabEWO15)
        Me.Controls.Add(Me.LabEWO14)
        Me.Controls.Add(Me.LabEWO13)
        Me.Controls.Add(Me.LabEWO12)
        Me.Controls.Add(Me.LabEWO11)
        Me.Controls.Add(Me.LabEWO10)
        Me.Controls.Add(Me.LabEWO9)
        Me.Controls.Add(Me.LabEWO8)
        Me.Controls.Add(Me.LabEWO7)
        Me.Controls.Add(Me.LabEWO6)
        Me.Controls.Add(Me.LabEWO5)
        Me.Controls.Add(Me.LabEWO4)
        Me.Controls.Add(Me.LabEWO3)
        Me.Controls.Add(Me.LabEWO2)
        Me.Controls.Add(Me.LabEWO1)
        Me.Controls.Add(Me.LabEWO0)
        Me.Controls.Add(Me.LabEWU15)
        Me.Controls.Add(Me.LabEWU14)
        Me.Controls.Add(Me.LabEWU13)
        Me.Controls.Add(Me.LabEWU12)
        Me.Controls.Add(Me.LabEWU11)
        Me.Controls.Add(Me.LabEWU10)
        Me.Controls.Add(Me.LabEWU9)
        Me.Controls.Add(Me.LabEWU8)
        Me.Controls.Add(Me.LabEWU7)
        Me.Controls.Add(Me.LabEWU6)
        Me.Controls.Add(Me.LabEWU5)
        Me.Controls.Add(Me.LabEWU4)
        Me.Controls.Add(Me.LabEWU3)
        Me.Controls.Add(Me.LabEWU2)
        Me.Controls.Add(Me.LabEWU1)
        Me.Controls.Add(Me.LabEWU0)
        Me.Controls.Add(Me.LabNS15)
        Me.Controls.Add(Me.LabNS14)
        Me.Controls.Add(Me.LabNS13)
        Me.Controls.Add(Me.LabNS12)
        Me.Controls.Add(Me.LabNS11)
        Me.Controls.Add(Me.LabNS10)
        Me.Controls.Add(Me.LabNS9)
        Me.Controls.Add(Me.LabNS8)
        Me.Controls.Add(Me.LabNS7)
        Me.Controls.Add(Me.LabNS6)
        Me.Controls.Add(Me.LabNS5)
        Me.Controls.Add(Me.LabNS4)
        Me.Controls.Add(Me.LabNS3)
        Me.Controls.Add(Me.LabNS2)
        Me.Controls.Add(Me.LabNS1)
        Me.Controls.Add(Me.LabNS0)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmPicture"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmPicture"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabNS0 As Label
    Friend WithEvents LabNS1 As Label
    Friend WithEvents LabNS2 As Label
    Friend WithEvents LabNS3 As Label
    Friend WithEvents LabNS4 As Label
    Friend WithEvents LabNS5 As Label
    Friend WithEvents LabNS6 As Label
    Friend WithEvents LabNS7 As Label
    Friend WithEvents LabNS8 As Label
    Friend WithEvents LabNS9 As Label
    Friend WithEvents LabNS10 As Label
    Friend WithEvents LabNS11 As Label
    Friend WithEvents LabNS12 As Label
    Friend WithEvents LabNS13 As Label
    Friend WithEvents LabNS14 As Label
    Friend WithEvents LabNS15 As Label
    Friend WithEvents LabEWU0 As Label
    Friend WithEvents LabEWU1 As Label
    Friend WithEvents LabEWU2 As Label
    Friend WithEvents LabEWU3 As Label
    Friend WithEvents LabEWU4 As Label
    Friend WithEvents LabEWU5 As Label
    Friend WithEvents LabEWU6 As Label
    Friend WithEvents LabEWU7 As Label
    Friend WithEvents LabEWU8 As Label
    Friend WithEvents LabEWU9 As Label
    Friend WithEvents LabEWU10 As Label
    Friend WithEvents LabEWU11 As Label
    Friend WithEvents LabEWU12 As Label
    Friend WithEvents LabEWU13 As Label
    Friend WithEvents LabEWU14 As Label
    Friend WithEvents LabEWU15 As Label
    Friend WithEvents LabEWO0 As Label
    Friend WithEvents LabEWO1 As Label
    Friend WithEvents LabEWO2 As Label
    Friend WithEvents LabEWO3 As Label
    Friend WithEvents LabEWO4 As Label
    Friend WithEvents LabEWO5 As Label
    Friend WithEvents LabEWO6 As Label
    Friend WithEvents LabEWO7 As Label
    Friend WithEvents LabEWO8 As Label
    Friend WithEvents LabEWO9 As Label
    Friend WithEvents LabEWO10 As Label
    Friend WithEvents LabEWO11 As Label
    Friend WithEvents LabEWO12 As Label
    Friend WithEvents LabEWO13 As Label
    Friend WithEvents LabEWO14 As Label
    Friend WithEvents LabEWO15 As Label
    Friend WithEvents FNz0 As Label
    Friend WithEvents FNz1 As Label
    Friend WithEvents FNz2 As Label
    Friend WithEvents FNz3 As Label
    Friend WithEvents FNz4 As Label
    Friend WithEvents FNz5 As Label
    Friend WithEvents FNz6 As Label
    Friend WithEvents FNz7 As Label
    Friend WithEvents FNz8 As Label
    Friend WithEvents FNz9 As Label
    Friend WithEvents FNz10 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents ButtonStyle As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents ButtonReturn As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ExitProgramToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrintPictureToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SavePoctureAsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label8 As Label
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PictureBox3 As PictureBox
End Class
