<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Theme1 = New Windows_Theme_Viewer.Theme()
        Me.LabelX1 = New Windows_Theme_Viewer.LabelX()
        Me.LabelX2 = New Windows_Theme_Viewer.LabelX()
        Me.LabelX3 = New Windows_Theme_Viewer.LabelX()
        Me.LabelX4 = New Windows_Theme_Viewer.LabelX()
        Me.LabelX5 = New Windows_Theme_Viewer.LabelX()
        Me.LabelX6 = New Windows_Theme_Viewer.LabelX()
        Me.LabelX7 = New Windows_Theme_Viewer.LabelX()
        Me.LabelX8 = New Windows_Theme_Viewer.LabelX()
        Me.TButton1 = New Windows_Theme_Viewer.TButton()
        Me.SuspendLayout()
        '
        'Theme1
        '
        Me.Theme1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Theme1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Theme1.Location = New System.Drawing.Point(0, 0)
        Me.Theme1.Name = "Theme1"
        Me.Theme1.Size = New System.Drawing.Size(237, 255)
        Me.Theme1.TabIndex = 0
        Me.Theme1.Text = "Theme1"
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.SystemColors.Control
        Me.LabelX1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.White
        Me.LabelX1.IsLink = False
        Me.LabelX1.Link = Nothing
        Me.LabelX1.Location = New System.Drawing.Point(55, 23)
        Me.LabelX1.MouseEven = False
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(132, 23)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "Windows Theme Viewer "
        Me.LabelX1.TxtColor = System.Drawing.Color.White
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.SystemColors.Control
        Me.LabelX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX2.ForeColor = System.Drawing.Color.White
        Me.LabelX2.IsLink = False
        Me.LabelX2.Link = Nothing
        Me.LabelX2.Location = New System.Drawing.Point(12, 43)
        Me.LabelX2.MouseEven = False
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(98, 23)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "- Simple interface."
        Me.LabelX2.TxtColor = System.Drawing.Color.White
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.SystemColors.Control
        Me.LabelX3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX3.ForeColor = System.Drawing.Color.White
        Me.LabelX3.IsLink = False
        Me.LabelX3.Link = Nothing
        Me.LabelX3.Location = New System.Drawing.Point(12, 62)
        Me.LabelX3.MouseEven = False
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(78, 23)
        Me.LabelX3.TabIndex = 3
        Me.LabelX3.Text = "-  Easy to use."
        Me.LabelX3.TxtColor = System.Drawing.Color.White
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.SystemColors.Control
        Me.LabelX4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX4.ForeColor = System.Drawing.Color.White
        Me.LabelX4.IsLink = False
        Me.LabelX4.Link = Nothing
        Me.LabelX4.Location = New System.Drawing.Point(11, 82)
        Me.LabelX4.MouseEven = False
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(101, 23)
        Me.LabelX4.TabIndex = 4
        Me.LabelX4.Text = "-  And free all time."
        Me.LabelX4.TxtColor = System.Drawing.Color.White
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.SystemColors.Control
        Me.LabelX5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX5.ForeColor = System.Drawing.Color.White
        Me.LabelX5.IsLink = True
        Me.LabelX5.Link = "mailto:contact@sampledev.example"
        Me.LabelX5.Location = New System.Drawing.Point(11, 111)
        Me.LabelX5.MouseEven = False
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(203, 18)
        Me.LabelX5.TabIndex = 5
        Me.LabelX5.Text = "contact@sampledev.example"
        Me.LabelX5.TxtColor = System.Drawing.Color.White
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.SystemColors.Control
        Me.LabelX6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX6.ForeColor = System.Drawing.Color.White
        Me.LabelX6.IsLink = True
        Me.LabelX6.Link = "https://www.facebook.com/sampledev"
        Me.LabelX6.Location = New System.Drawing.Point(11, 135)
        Me.LabelX6.MouseEven = False
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(203, 18)
        Me.LabelX6.TabIndex = 6
        Me.LabelX6.Text = "FaceBook  sampledev"
        Me.LabelX6.TxtColor = System.Drawing.Color.White
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.SystemColors.Control
        Me.LabelX7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX7.ForeColor = System.Drawing.Color.White
        Me.LabelX7.IsLink = True
        Me.LabelX7.Link = "www.sampledev.example"
        Me.LabelX7.Location = New System.Drawing.Point(11, 159)
        Me.LabelX7.MouseEven = False
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(203, 18)
        Me.LabelX7.TabIndex = 7
        Me.LabelX7.Text = "www.sampledev.example"
        Me.LabelX7.TxtColor = System.Drawing.Color.White
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.SystemColors.Control
        Me.LabelX8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX8.ForeColor = System.Drawing.Color.White
        Me.LabelX8.IsLink = True
        Me.LabelX8.Link = "https://www.youtube.com/channel/SAMPLE_CHANNEL_ID"
        Me.LabelX8.Location = New System.Drawing.Point(11, 183)
        Me.LabelX8.MouseEven = False
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(203, 18)
        Me.LabelX8.TabIndex = 8
        Me.LabelX8.Text = "Youtbe  @sampledev"
        Me.LabelX8.TxtColor = System.Drawing.Color.White
        '
        'TButton1
        '
        Me.TButton1.BackColor = System.Drawing.Color.Transparent
        Me.TButton1.BottomColor = System.Drawing.Color.Brown
        Me.TButton1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TButton1.Image = Nothing
        Me.TButton1.ImageAlignment = Windows_Theme_Viewer.TButton.ImageAlignments.Left
        Me.TButton1.ImageSize = New System.Drawing.Size(0, 0)
        Me.TButton1.Location = New System.Drawing.Point(51, 207)
        Me.TButton1.Name = "TButton1"
        Me.TButton1.Size = New System.Drawing.Size(142, 29)
        Me.TButton1.TabIndex = 9
        Me.TButton1.Text = "Ok"
        Me.TButton1.TopColor = System.Drawing.Color.DodgerBlue
        '
        'About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(237, 255)
        Me.Controls.Add(Me.TButton1)
        Me.Controls.Add(Me.LabelX8)
        Me.Controls.Add(Me.LabelX7)
        Me.Controls.Add(Me.LabelX6)
        Me.Controls.Add(Me.LabelX5)
        Me.Controls.Add(Me.LabelX4)
        Me.Controls.Add(Me.LabelX3)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.Theme1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "About"
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Theme1 As Theme
    Friend WithEvents LabelX1 As LabelX
    Friend WithEvents LabelX2 As LabelX
    Friend WithEvents LabelX3 As LabelX
    Friend WithEvents LabelX4 As LabelX
    Friend WithEvents LabelX5 As LabelX
    Friend WithEvents LabelX6 As LabelX
    Friend WithEvents LabelX7 As LabelX
    Friend WithEvents LabelX8 As LabelX
    Friend WithEvents TButton1 As TButton
End Class
