Partial Class FrmBrowse
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents PicUp As System.Windows.Forms.PictureBox
    Friend WithEvents lblUp As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents imgSmallList As System.Windows.Forms.ImageList
    Friend WithEvents Tree As System.Windows.Forms.TreeView
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBrowse))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.lblUp = New System.Windows.Forms.Label
        Me.PicUp = New System.Windows.Forms.PictureBox
        Me.imgSmallList = New System.Windows.Forms.ImageList
        Me.Tree = New System.Windows.Forms.TreeView
        Me.lblFile = New System.Windows.Forms.Label
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Cancel"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Select"
        '
        'lblUp
        '
        Me.lblUp.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblUp.ForeColor = System.Drawing.Color.Brown
        Me.lblUp.Location = New System.Drawing.Point(4, 3)
        Me.lblUp.Size = New System.Drawing.Size(133, 15)
        Me.lblUp.Text = "Browse for file"
        '
        'PicUp
        '
        Me.PicUp.Image = CType(resources.GetObject("PicUp.Image"), System.Drawing.Image)
        Me.PicUp.Location = New System.Drawing.Point(0, 0)
        Me.PicUp.Size = New System.Drawing.Size(240, 25)
        Me.PicUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'imgSmallList
        '
        Me.imgSmallList.Images.Clear()
        Me.imgSmallList.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.imgSmallList.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.imgSmallList.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.imgSmallList.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.imgSmallList.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        Me.imgSmallList.Images.Add(CType(resources.GetObject("resource5"), System.Drawing.Image))
        '
        'Tree
        '
        Me.Tree.ImageIndex = 0
        Me.Tree.ImageList = Me.imgSmallList
        Me.Tree.Location = New System.Drawing.Point(4, 31)
        Me.Tree.PathSeparator = "\"
        Me.Tree.SelectedImageIndex = 0
        Me.Tree.Size = New System.Drawing.Size(233, 210)
        '
        'lblFile
        '
        Me.lblFile.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblFile.ForeColor = System.Drawing.Color.Firebrick
        Me.lblFile.Location = New System.Drawing.Point(13, 247)
        Me.lblFile.Size = New System.Drawing.Size(224, 15)
        Me.lblFile.Text = "Select a file."
        '
        'FrmBrowse
        '
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.Tree)
        Me.Controls.Add(Me.lblUp)
        Me.Controls.Add(Me.PicUp)
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Text = "Extensions Editor"

    End Sub

End Class
