Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents PicUp As System.Windows.Forms.PictureBox
    Friend WithEvents lblUp As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents lstExt As System.Windows.Forms.ListView
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents lblHold As System.Windows.Forms.Label
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents cName As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents imgIcons As System.Windows.Forms.ImageList
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuExt As System.Windows.Forms.ContextMenu

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.PicUp = New System.Windows.Forms.PictureBox
        Me.lblUp = New System.Windows.Forms.Label
        Me.lstExt = New System.Windows.Forms.ListView
        Me.cName = New System.Windows.Forms.ColumnHeader
        Me.cmnuExt = New System.Windows.Forms.ContextMenu
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuDelete = New System.Windows.Forms.MenuItem
        Me.imgIcons = New System.Windows.Forms.ImageList
        Me.lblHold = New System.Windows.Forms.Label
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem6)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem1.Text = "Menu"
        Me.MenuItem2.Text = "Registration"
        Me.MenuItem3.Text = "About"
        Me.MenuItem4.Text = "-"
        Me.MenuItem5.Text = "Exit"
        Me.MenuItem6.MenuItems.Add(Me.MenuItem7)
        Me.MenuItem6.MenuItems.Add(Me.MenuItem8)
        Me.MenuItem6.Text = "More"
        Me.MenuItem7.Text = "Create a new extension"
        Me.MenuItem8.Text = "Search for exist extension"
        Me.PicUp.Image = CType(resources.GetObject("PicUp.Image"), System.Drawing.Image)
        Me.PicUp.Location = New System.Drawing.Point(0, 0)
        Me.PicUp.Size = New System.Drawing.Size(240, 25)
        Me.PicUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.lblUp.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblUp.ForeColor = System.Drawing.Color.Brown
        Me.lblUp.Location = New System.Drawing.Point(4, 3)
        Me.lblUp.Size = New System.Drawing.Size(133, 15)
        Me.lblUp.Text = "Files Extensions Editor"
        Me.lstExt.Activation = System.Windows.Forms.ItemActivation.TwoClick
        Me.lstExt.Columns.Add(Me.cName)
        Me.lstExt.ContextMenu = Me.cmnuExt
        Me.lstExt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lstExt.ForeColor = System.Drawing.Color.Brown
        Me.lstExt.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstExt.Location = New System.Drawing.Point(4, 31)
        Me.lstExt.MultiSelect = False
        Me.lstExt.Size = New System.Drawing.Size(233, 208)
        Me.lstExt.SmallImageList = Me.imgIcons
        Me.lstExt.View = System.Windows.Forms.View.Details
        Me.cName.Text = "Extension Name"
        Me.cName.Width = 60
        Me.cmnuExt.MenuItems.Add(Me.mnuEdit)
        Me.cmnuExt.MenuItems.Add(Me.mnuDelete)
        Me.mnuEdit.Text = "Edit Extension"
        Me.mnuDelete.Text = "Delete Extension"
        Me.imgIcons.Images.Clear()
        Me.imgIcons.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.lblHold.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblHold.ForeColor = System.Drawing.Color.Brown
        Me.lblHold.Location = New System.Drawing.Point(3, 246)
        Me.lblHold.Size = New System.Drawing.Size(234, 13)
        Me.lblHold.Text = "Tap and hold an extension for more tools."
        Me.lblHold.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.lblHold)
        Me.Controls.Add(Me.lstExt)
        Me.Controls.Add(Me.lblUp)
        Me.Controls.Add(Me.PicUp)
        Me.Menu = Me.MainMenu1
        Me.Text = "Extensions Editor"

    End Sub

End Class
