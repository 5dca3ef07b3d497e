<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MoreOption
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MoreOption))
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.LabelX6 = New Windows_Theme_Viewer.LabelX()
        Me.ColorX1 = New Windows_Theme_Viewer.ColorX()
        Me.LabelX9 = New Windows_Theme_Viewer.LabelX()
        Me.Btnply = New Windows_Theme_Viewer.TButton()
        Me.CloseButton1 = New Windows_Theme_Viewer.CloseButton()
        Me.LabelX8 = New Windows_Theme_Viewer.LabelX()
        Me.ComboSound = New Windows_Theme_Viewer.TComboBox22()
        Me.LabelX7 = New Windows_Theme_Viewer.LabelX()
        Me.BtnOk = New Windows_Theme_Viewer.TButton()
        Me.LabelX5 = New Windows_Theme_Viewer.LabelX()
        Me.LabelX4 = New Windows_Theme_Viewer.LabelX()
        Me.Interval_ = New Windows_Theme_Viewer.TNumericUpDown()
        Me.LabelX3 = New Windows_Theme_Viewer.LabelX()
        Me.LabelX2 = New Windows_Theme_Viewer.LabelX()
        Me.LabelX1 = New Windows_Theme_Viewer.LabelX()
        Me.ComboBackground = New Windows_Theme_Viewer.TComboBox22()
        Me.Theme1 = New Windows_Theme_Viewer.Theme()
        Me.SuspendLayout()
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.LabelX6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX6.ForeColor = System.Drawing.Color.White
        Me.LabelX6.IsLink = False
        Me.LabelX6.Link = Nothing
        Me.LabelX6.Location = New System.Drawing.Point(229, 121)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(14, 23)
        Me.LabelX6.TabIndex = 19
        Me.LabelX6.Text = "..."
        Me.LabelX6.TxtColor = System.Drawing.Color.White
        '
        'ColorX1
        '
        Me.ColorX1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.ColorX1.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Bold)
        Me.ColorX1.Location = New System.Drawing.Point(103, 122)
        Me.ColorX1.Name = "ColorX1"
        Me.ColorX1.SetColor = System.Drawing.Color.WhiteSmoke
        Me.ColorX1.Size = New System.Drawing.Size(120, 18)
        Me.ColorX1.TabIndex = 18
        Me.ColorX1.Text = "ColorX1"
        '
        'LabelX9
        '
        Me.LabelX9.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.LabelX9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX9.ForeColor = System.Drawing.Color.White
        Me.LabelX9.IsLink = False
        Me.LabelX9.Link = Nothing
        Me.LabelX9.Location = New System.Drawing.Point(103, 93)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(14, 23)
        Me.LabelX9.TabIndex = 17
        Me.LabelX9.Text = "..."
        Me.LabelX9.TxtColor = System.Drawing.Color.White
        '
        'Btnply
        '
        Me.Btnply.BackColor = System.Drawing.Color.Transparent
        Me.Btnply.BottomColor = System.Drawing.Color.Brown
        Me.Btnply.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Btnply.Image = Global.Windows_Theme_Viewer.My.Resources.Resources.Play
        Me.Btnply.ImageAlignment = Windows_Theme_Viewer.TButton.ImageAlignments.Left
        Me.Btnply.ImageSize = New System.Drawing.Size(16, 16)
        Me.Btnply.Location = New System.Drawing.Point(323, 192)
        Me.Btnply.Name = "Btnply"
        Me.Btnply.Size = New System.Drawing.Size(26, 22)
        Me.Btnply.TabIndex = 16
        Me.Btnply.TopColor = System.Drawing.Color.DodgerBlue
        '
        'CloseButton1
        '
        Me.CloseButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CloseButton1.clicked = False
        Me.CloseButton1.CloseApp = False
        Me.CloseButton1.Location = New System.Drawing.Point(355, 2)
        Me.CloseButton1.Name = "CloseButton1"
        Me.CloseButton1.Size = New System.Drawing.Size(22, 16)
        Me.CloseButton1.TabIndex = 15
        Me.CloseButton1.Text = "CloseButton1"
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.LabelX8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX8.ForeColor = System.Drawing.Color.White
        Me.LabelX8.IsLink = False
        Me.LabelX8.Link = Nothing
        Me.LabelX8.Location = New System.Drawing.Point(12, 196)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(91, 18)
        Me.LabelX8.TabIndex = 14
        Me.LabelX8.Text = "Sound contents :"
        Me.LabelX8.TxtColor = System.Drawing.Color.White
        '
        'ComboSound
        '
        Me.ComboSound.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.ComboSound.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboSound.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSound.ExcludedList = CType(resources.GetObject("ComboSound.ExcludedList"), System.Collections.Generic.List(Of Integer))
        Me.ComboSound.FormattingEnabled = True
        Me.ComboSound.ItemHeight = 16
        Me.ComboSound.Location = New System.Drawing.Point(103, 192)
        Me.ComboSound.Name = "ComboSound"
        Me.ComboSound.Size = New System.Drawing.Size(220, 22)
        Me.ComboSound.TabIndex = 13
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.LabelX7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX7.ForeColor = System.Drawing.Color.White
        Me.LabelX7.IsLink = False
        Me.LabelX7.Link = Nothing
        Me.LabelX7.Location = New System.Drawing.Point(12, 90)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(85, 23)
        Me.LabelX7.TabIndex = 11
        Me.LabelX7.Text = "Selected Logo :"
        Me.LabelX7.TxtColor = System.Drawing.Color.White
        '
        'BtnOk
        '
        Me.BtnOk.BackColor = System.Drawing.Color.Transparent
        Me.BtnOk.BottomColor = System.Drawing.Color.Brown
        Me.BtnOk.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BtnOk.Image = Nothing
        Me.BtnOk.ImageAlignment = Windows_Theme_Viewer.TButton.ImageAlignments.Left
        Me.BtnOk.ImageSize = New System.Drawing.Size(0, 0)
        Me.BtnOk.Location = New System.Drawing.Point(12, 229)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(337, 31)
        Me.BtnOk.TabIndex = 10
        Me.BtnOk.Text = "Ok"
        Me.BtnOk.TopColor = System.Drawing.Color.DodgerBlue
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.LabelX5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX5.ForeColor = System.Drawing.Color.White
        Me.LabelX5.IsLink = False
        Me.LabelX5.Link = Nothing
        Me.LabelX5.Location = New System.Drawing.Point(103, 29)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(14, 23)
        Me.LabelX5.TabIndex = 8
        Me.LabelX5.Text = "..."
        Me.LabelX5.TxtColor = System.Drawing.Color.White
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.LabelX4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX4.ForeColor = System.Drawing.Color.White
        Me.LabelX4.IsLink = False
        Me.LabelX4.Link = Nothing
        Me.LabelX4.Location = New System.Drawing.Point(12, 29)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(79, 18)
        Me.LabelX4.TabIndex = 7
        Me.LabelX4.Text = "Theme name :"
        Me.LabelX4.TxtColor = System.Drawing.Color.White
        '
        'Interval_
        '
        Me.Interval_.BackColor = System.Drawing.Color.Transparent
        Me.Interval_.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Interval_.Location = New System.Drawing.Point(103, 159)
        Me.Interval_.Maximum = CType(9999999, Long)
        Me.Interval_.Minimum = CType(0, Long)
        Me.Interval_.Name = "Interval_"
        Me.Interval_.Size = New System.Drawing.Size(120, 22)
        Me.Interval_.TabIndex = 6
        Me.Interval_.Text = "TNumericUpDown1"
        Me.Interval_.Value = CType(0, Long)
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.LabelX3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX3.ForeColor = System.Drawing.Color.White
        Me.LabelX3.IsLink = False
        Me.LabelX3.Link = Nothing
        Me.LabelX3.Location = New System.Drawing.Point(12, 159)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(77, 19)
        Me.LabelX3.TabIndex = 5
        Me.LabelX3.Text = "Time interval : "
        Me.LabelX3.TxtColor = System.Drawing.Color.White
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.LabelX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX2.ForeColor = System.Drawing.Color.White
        Me.LabelX2.IsLink = False
        Me.LabelX2.Link = Nothing
        Me.LabelX2.Location = New System.Drawing.Point(12, 122)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(87, 18)
        Me.LabelX2.TabIndex = 3
        Me.LabelX2.Text = "Selected Color : "
        Me.LabelX2.TxtColor = System.Drawing.Color.White
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.LabelX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX1.ForeColor = System.Drawing.Color.White
        Me.LabelX1.IsLink = False
        Me.LabelX1.Link = Nothing
        Me.LabelX1.Location = New System.Drawing.Point(12, 61)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(72, 23)
        Me.LabelX1.TabIndex = 2
        Me.LabelX1.Text = "Background :"
        Me.LabelX1.TxtColor = System.Drawing.Color.White
        '
        'ComboBackground
        '
        Me.ComboBackground.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.ComboBackground.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBackground.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBackground.ExcludedList = CType(resources.GetObject("ComboBackground.ExcludedList"), System.Collections.Generic.List(Of Integer))
        Me.ComboBackground.FormattingEnabled = True
        Me.ComboBackground.ItemHeight = 16
        Me.ComboBackground.Location = New System.Drawing.Point(103, 58)
        Me.ComboBackground.Name = "ComboBackground"
        Me.ComboBackground.Size = New System.Drawing.Size(246, 22)
        Me.ComboBackground.TabIndex = 1
        '
        'Theme1
        '
        Me.Theme1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Theme1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Theme1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Theme1.Location = New System.Drawing.Point(0, 0)
        Me.Theme1.Name = "Theme1"
        Me.Theme1.Size = New System.Drawing.Size(361, 272)
        Me.Theme1.TabIndex = 0
        Me.Theme1.Text = "Details"
        '
        'MoreOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(361, 272)
        Me.Controls.Add(Me.LabelX6)
        Me.Controls.Add(Me.ColorX1)
        Me.Controls.Add(Me.LabelX9)
        Me.Controls.Add(Me.Btnply)
        Me.Controls.Add(Me.CloseButton1)
        Me.Controls.Add(Me.LabelX8)
        Me.Controls.Add(Me.ComboSound)
        Me.Controls.Add(Me.LabelX7)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.LabelX5)
        Me.Controls.Add(Me.LabelX4)
        Me.Controls.Add(Me.Interval_)
        Me.Controls.Add(Me.LabelX3)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.ComboBackground)
        Me.Controls.Add(Me.Theme1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MoreOption"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MoreOption"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Theme1 As Theme
    Friend WithEvents ComboBackground As TComboBox22
    Friend WithEvents LabelX1 As LabelX
    Friend WithEvents LabelX2 As LabelX
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents LabelX3 As LabelX
    Friend WithEvents Interval_ As TNumericUpDown
    Friend WithEvents LabelX4 As LabelX
    Friend WithEvents LabelX5 As LabelX
    Friend WithEvents BtnOk As TButton
    Friend WithEvents LabelX7 As LabelX
    Friend WithEvents ComboSound As TComboBox22
    Friend WithEvents LabelX8 As LabelX
    Friend WithEvents CloseButton1 As CloseButton
    Friend WithEvents Btnply As TButton
    Friend WithEvents LabelX9 As LabelX
    Friend WithEvents ColorX1 As ColorX
    Friend WithEvents LabelX6 As LabelX
End Class
