<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHelp))
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonArguments = New System.Windows.Forms.Button()
        Me.ButtonInputFormat = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ButtonClose.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(600, 376)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(106, 50)
        Me.ButtonClose.TabIndex = 0
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'ButtonArguments
        '
        Me.ButtonArguments.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ButtonArguments.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonArguments.Location = New System.Drawing.Point(275, 376)
        Me.ButtonArguments.Name = "ButtonArguments"
        Me.ButtonArguments.Size = New System.Drawing.Size(262, 50)
        Me.ButtonArguments.TabIndex = 1
        Me.ButtonArguments.Text = "Help on calling this program with arguments from another application"
        Me.ButtonArguments.UseVisualStyleBackColor = False
        '
        'ButtonInputFormat
        '
        Me.ButtonInputFormat.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ButtonInputFormat.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonInputFormat.Location = New System.Drawing.Point(12, 376)
        Me.ButtonInputFormat.Name = "ButtonInputFormat"
        Me.ButtonInputFormat.Size = New System.Drawing.Size(204, 50)
        Me.ButtonInputFormat.TabIndex = 2
        Me.ButtonInputFormat.Text = "Help on input text format"
        Me.ButtonInputFormat.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(235, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(208, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "This program offers several tasks:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(33, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(633, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "-  Examine (border-) line data and fill gaps. Line data is read and the distance " &
    "between points is calculated."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(47, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(614, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "If the distance is greater than a given value (see Settings) which normally is 50" &
    "0 m, additional points are"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(47, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(146, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "inserted to fill this gaps."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(33, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(622, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "-  Calculate x-km-lines on both sides of the (border-) line. Lines in a given dist" &
    "ance to the original line are"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(47, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(229, 17)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "calculated ans stored in two text files."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(33, 191)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(618, 17)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "-  Store (border-) line data in the HCM-format. Data is stored in the 'BORDER'-di" &
    "rectory (see Settings)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(47, 217)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(396, 17)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "with the name and the format defined in the HCM-documentation."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(33, 245)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(418, 17)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "-  Display (border-) line data in the text format or in the HCM-format."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(33, 274)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(432, 17)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "-  Create an upside-down text file or a file with reversed lat / lon format."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(33, 300)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(313, 17)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "-  Create a test format file from a HCM-format file."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(33, 327)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(395, 17)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "-  Combine two text format files to a single one in continous order."
        '
        'frmHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(718, 447)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonInputFormat)
        Me.Controls.Add(Me.ButtonArguments)
        Me.Controls.Add(Me.ButtonClose)
        Me.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BORDER program help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonClose As Button
    Friend WithEvents ButtonArguments As Button
    Friend WithEvents ButtonInputFormat As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
End Class
