<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frmain))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Theme")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Images")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Sounds")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cursors")
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Pic_ = New System.Windows.Forms.PictureBox()
        Me.LabelX1 = New Windows_Theme_Viewer.LabelX()
        Me.BtnDetails = New Windows_Theme_Viewer.TButton()
        Me.RichTextBoxX1 = New Windows_Theme_Viewer.RichTextBoxX()
        Me.Btnexit = New Windows_Theme_Viewer.TButton()
        Me.TButton1 = New Windows_Theme_Viewer.TButton()
        Me.ListTheme = New System.Windows.Forms.TreeView()
        Me.ContextMenuStripX1 = New Windows_Theme_Viewer.ContextMenuStripX()
        Me.SaveXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayAudioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseButton1 = New Windows_Theme_Viewer.CloseButton()
        Me.Theme1 = New Windows_Theme_Viewer.Theme()
        CType(Me.Pic_, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripX1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "imagee.png")
        Me.ImageList1.Images.SetKeyName(1, "sound.png")
        Me.ImageList1.Images.SetKeyName(2, "cursory.png")
        Me.ImageList1.Images.SetKeyName(3, "wi.png")
        '
        'Pic_
        '
        Me.Pic_.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_.Location = New System.Drawing.Point(320, 33)
        Me.Pic_.Name = "Pic_"
        Me.Pic_.Size = New System.Drawing.Size(463, 468)
        Me.Pic_.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic_.TabIndex = 5
        Me.Pic_.TabStop = False
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.LabelX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.LabelX1.ForeColor = System.Drawing.Color.White
        Me.LabelX1.IsLink = False
        Me.LabelX1.Link = Nothing
        Me.LabelX1.Location = New System.Drawing.Point(6, 4)
        Me.LabelX1.MouseEven = True
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(34, 18)
        Me.LabelX1.TabIndex = 11
        Me.LabelX1.Text = "About"
        Me.LabelX1.TxtColor = System.Drawing.Color.White
        '
        'BtnDetails
        '
        Me.BtnDetails.BackColor = System.Drawing.Color.Transparent
        Me.BtnDetails.BottomColor = System.Drawing.Color.Brown
        Me.BtnDetails.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BtnDetails.Image = Nothing
        Me.BtnDetails.ImageAlignment = Windows_Theme_Viewer.TButton.ImageAlignments.Left
        Me.BtnDetails.ImageSize = New System.Drawing.Size(0, 0)
        Me.BtnDetails.Location = New System.Drawing.Point(113, 472)
        Me.BtnDetails.Name = "BtnDetails"
        Me.BtnDetails.Size = New System.Drawing.Size(119, 30)
        Me.BtnDetails.TabIndex = 10
        Me.BtnDetails.Text = "Theme details"
        Me.BtnDetails.TopColor = System.Drawing.Color.DodgerBlue
        '
        'RichTextBoxX1
        '
        Me.RichTextBoxX1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.RichTextBoxX1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBoxX1.ForeColor = System.Drawing.Color.White
        Me.RichTextBoxX1.Location = New System.Drawing.Point(320, 33)
        Me.RichTextBoxX1.Name = "RichTextBoxX1"
        Me.RichTextBoxX1.Size = New System.Drawing.Size(463, 468)
        Me.RichTextBoxX1.TabIndex = 9
        Me.RichTextBoxX1.Text = ""
        '
        'Btnexit
        '
        Me.Btnexit.BackColor = System.Drawing.Color.Transparent
        Me.Btnexit.BottomColor = System.Drawing.Color.Brown
        Me.Btnexit.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Btnexit.Image = Nothing
        Me.Btnexit.ImageAlignment = Windows_Theme_Viewer.TButton.ImageAlignments.Left
        Me.Btnexit.ImageSize = New System.Drawing.Size(0, 0)
        Me.Btnexit.Location = New System.Drawing.Point(228, 472)
        Me.Btnexit.Name = "Btnexit"
        Me.Btnexit.Size = New System.Drawing.Size(86, 30)
        Me.Btnexit.TabIndex = 4
        Me.Btnexit.Text = "Exit"
        Me.Btnexit.TopColor = System.Drawing.Color.DodgerBlue
        '
        'TButton1
        '
        Me.TButton1.BackColor = System.Drawing.Color.Transparent
        Me.TButton1.BottomColor = System.Drawing.Color.Brown
        Me.TButton1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TButton1.Image = Nothing
        Me.TButton1.ImageAlignment = Windows_Theme_Viewer.TButton.ImageAlignments.Left
        Me.TButton1.ImageSize = New System.Drawing.Size(0, 0)
        Me.TButton1.Location = New System.Drawing.Point(12, 472)
        Me.TButton1.Name = "TButton1"
        Me.TButton1.Size = New System.Drawing.Size(105, 30)
        Me.TButton1.TabIndex = 3
        Me.TButton1.Text = "Select Theme"
        Me.TButton1.TopColor = System.Drawing.Color.DodgerBlue
        '
        'ListTheme
        '
        Me.ListTheme.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListTheme.ContextMenuStrip = Me.ContextMenuStripX1
        Me.ListTheme.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListTheme.Location = New System.Drawing.Point(12, 33)
        Me.ListTheme.Name = "ListTheme"
        TreeNode1.Name = "Theme"
        TreeNode1.StateImageKey = "wi.png"
        TreeNode1.Text = "Theme"
        TreeNode2.Name = "Images"
        TreeNode2.StateImageKey = "imagee.png"
        TreeNode2.Text = "Images"
        TreeNode3.Name = "Sounds"
        TreeNode3.StateImageKey = "sound.png"
        TreeNode3.Text = "Sounds"
        TreeNode4.Name = "Cursors"
        TreeNode4.StateImageKey = "cursory.png"
        TreeNode4.Text = "Cursors"
        Me.ListTheme.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4})
        Me.ListTheme.Size = New System.Drawing.Size(302, 433)
        Me.ListTheme.TabIndex = 2
        '
        'ContextMenuStripX1
        '
        Me.ContextMenuStripX1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.ContextMenuStripX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.ContextMenuStripX1.FontColour = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ContextMenuStripX1.ForeColor = System.Drawing.Color.White
        Me.ContextMenuStripX1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveXToolStripMenuItem, Me.PlayAudioToolStripMenuItem})
        Me.ContextMenuStripX1.Name = "ContextMenuStripX1"
        Me.ContextMenuStripX1.ShowImageMargin = False
        Me.ContextMenuStripX1.Size = New System.Drawing.Size(107, 48)
        Me.ContextMenuStripX1.Text = "ContextMenuStripX"
        '
        'SaveXToolStripMenuItem
        '
        Me.SaveXToolStripMenuItem.Name = "SaveXToolStripMenuItem"
        Me.SaveXToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.SaveXToolStripMenuItem.Text = "Save as"
        '
        'PlayAudioToolStripMenuItem
        '
        Me.PlayAudioToolStripMenuItem.Name = "PlayAudioToolStripMenuItem"
        Me.PlayAudioToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.PlayAudioToolStripMenuItem.Text = "Play audio"
        '
        'CloseButton1
        '
        Me.CloseButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CloseButton1.clicked = False
        Me.CloseButton1.CloseApp = True
        Me.CloseButton1.Location = New System.Drawing.Point(770, 4)
        Me.CloseButton1.Name = "CloseButton1"
        Me.CloseButton1.Size = New System.Drawing.Size(22, 13)
        Me.CloseButton1.TabIndex = 1
        Me.CloseButton1.Text = "CloseButton1"
        '
        'Theme1
        '
        Me.Theme1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Theme1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Theme1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Theme1.Location = New System.Drawing.Point(0, 0)
        Me.Theme1.Name = "Theme1"
        Me.Theme1.Size = New System.Drawing.Size(795, 513)
        Me.Theme1.TabIndex = 0
        Me.Theme1.Text = ".: Windows Theme Viewer :."
        '
        'Frmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(795, 513)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.BtnDetails)
        Me.Controls.Add(Me.RichTextBoxX1)
        Me.Controls.Add(Me.Pic_)
        Me.Controls.Add(Me.Btnexit)
        Me.Controls.Add(Me.TButton1)
        Me.Controls.Add(Me.ListTheme)
        Me.Controls.Add(Me.CloseButton1)
        Me.Controls.Add(Me.Theme1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frmain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Windows Theme Editor"
        CType(Me.Pic_, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripX1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Theme1 As Windows_Theme_Viewer.Theme
    Friend WithEvents CloseButton1 As Windows_Theme_Viewer.CloseButton
    Friend WithEvents ListTheme As System.Windows.Forms.TreeView
    Friend WithEvents TButton1 As Windows_Theme_Viewer.TButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Btnexit As Windows_Theme_Viewer.TButton
    Friend WithEvents Pic_ As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStripX1 As Windows_Theme_Viewer.ContextMenuStripX
    Friend WithEvents SaveXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayAudioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RichTextBoxX1 As Windows_Theme_Viewer.RichTextBoxX
    Friend WithEvents BtnDetails As Windows_Theme_Viewer.TButton
    Friend WithEvents LabelX1 As Windows_Theme_Viewer.LabelX

End Class
