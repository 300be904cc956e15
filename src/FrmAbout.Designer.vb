Partial Class FrmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents PicUp As System.Windows.Forms.PictureBox
    Friend WithEvents lblUp As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblVendor As System.Windows.Forms.Label
    Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAbout))
        Me.mnuMain = New System.Windows.Forms.MainMenu()
        Me.mnuClose = New System.Windows.Forms.MenuItem()
        Me.lblUp = New System.Windows.Forms.Label()
        Me.PicUp = New System.Windows.Forms.PictureBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblVendor = New System.Windows.Forms.Label()
        Me.mnuMain.MenuItems.Add(Me.mnuClose)
        Me.mnuClose.Text = "Close"
        Me.lblUp.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblUp.ForeColor = System.Drawing.Color.Brown
        Me.lblUp.Location = New System.Drawing.Point(4, 3)
        Me.lblUp.Size = New System.Drawing.Size(133, 15)
        Me.lblUp.Text = "About"
        Me.PicUp.Image = CType(resources.GetObject("PicUp.Image"), System.Drawing.Image)
        Me.PicUp.Location = New System.Drawing.Point(0, 0)
        Me.PicUp.Size = New System.Drawing.Size(240, 25)
        Me.PicUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.lblName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblName.ForeColor = System.Drawing.Color.Firebrick
        Me.lblName.Location = New System.Drawing.Point(10, 60)
        Me.lblName.Size = New System.Drawing.Size(220, 17)
        Me.lblName.Text = "Files Extensions Editor"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVendor.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblVendor.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVendor.Location = New System.Drawing.Point(10, 100)
        Me.lblVendor.Size = New System.Drawing.Size(220, 56)
        Me.lblVendor.Text = "SyrirelSoftware" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "Copyrights © Protected 2007" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "Support : support@vendor.example"
        Me.lblVendor.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.lblVendor)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblUp)
        Me.Controls.Add(Me.PicUp)
        Me.Menu = Me.mnuMain
        Me.MinimizeBox = False
        Me.Text = "About"

    End Sub

End Class
