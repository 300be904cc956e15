Partial Class FrmReg
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents PicUp As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblOwner As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtReg As System.Windows.Forms.TextBox
    Friend WithEvents btnReg As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents lblUp As System.Windows.Forms.Label
    Friend WithEvents pnlReg As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lblOwnerR As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReg))
        Me.mnuMain = New System.Windows.Forms.MainMenu()
        Me.mnuClose = New System.Windows.Forms.MenuItem()
        Me.mnuAbout = New System.Windows.Forms.MenuItem()
        Me.lblUp = New System.Windows.Forms.Label()
        Me.PicUp = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblOwner = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtReg = New System.Windows.Forms.TextBox()
        Me.btnReg = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlReg = New System.Windows.Forms.Panel()
        Me.lblOwnerR = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.mnuMain.MenuItems.Add(Me.mnuClose)
        Me.mnuMain.MenuItems.Add(Me.mnuAbout)
        Me.mnuClose.Text = "Close"
        Me.mnuAbout.Text = "Purchase"
        Me.lblUp.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblUp.ForeColor = System.Drawing.Color.Brown
        Me.lblUp.Location = New System.Drawing.Point(4, 3)
        Me.lblUp.Size = New System.Drawing.Size(133, 15)
        Me.lblUp.Text = "Registration"
        Me.PicUp.Image = CType(resources.GetObject("PicUp.Image"), System.Drawing.Image)
        Me.PicUp.Location = New System.Drawing.Point(0, 0)
        Me.PicUp.Size = New System.Drawing.Size(240, 25)
        Me.PicUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.DarkRed
        Me.Label1.Location = New System.Drawing.Point(9, 37)
        Me.Label1.Size = New System.Drawing.Size(217, 15)
        Me.Label1.Text = "Thank you for choosing our software."
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label2.Location = New System.Drawing.Point(18, 57)
        Me.Label2.Size = New System.Drawing.Size(218, 16)
        Me.Label2.Text = "Please enter your registration information."
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Brown
        Me.Label3.Location = New System.Drawing.Point(9, 84)
        Me.Label3.Size = New System.Drawing.Size(85, 15)
        Me.Label3.Text = "Owner Name :"
        Me.lblOwner.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblOwner.ForeColor = System.Drawing.Color.DimGray
        Me.lblOwner.Location = New System.Drawing.Point(23, 101)
        Me.lblOwner.Size = New System.Drawing.Size(199, 15)
        Me.lblOwner.Text = "Owner Name"
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.Brown
        Me.Label5.Location = New System.Drawing.Point(10, 126)
        Me.Label5.Size = New System.Drawing.Size(115, 15)
        Me.Label5.Text = "Registration Key :"
        Me.txtReg.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtReg.ForeColor = System.Drawing.Color.DimGray
        Me.txtReg.Location = New System.Drawing.Point(25, 145)
        Me.txtReg.Size = New System.Drawing.Size(197, 19)
        Me.btnReg.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnReg.ForeColor = System.Drawing.Color.DarkRed
        Me.btnReg.Location = New System.Drawing.Point(132, 170)
        Me.btnReg.Size = New System.Drawing.Size(90, 21)
        Me.btnReg.Text = "Register"
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.Firebrick
        Me.Label6.Location = New System.Drawing.Point(19, 216)
        Me.Label6.Size = New System.Drawing.Size(203, 42)
        Me.Label6.Text = "SyrirelSoftware" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "Copyrights © Protected 2007" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "Support : support@vendor.example"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlReg.Controls.Add(Me.lblOwnerR)
        Me.pnlReg.Controls.Add(Me.Label7)
        Me.pnlReg.Controls.Add(Me.Label4)
        Me.pnlReg.Controls.Add(Me.lbl1)
        Me.pnlReg.Location = New System.Drawing.Point(9, 58)
        Me.pnlReg.Size = New System.Drawing.Size(227, 155)
        Me.pnlReg.Visible = False
        Me.lblOwnerR.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblOwnerR.ForeColor = System.Drawing.Color.DarkRed
        Me.lblOwnerR.Location = New System.Drawing.Point(17, 131)
        Me.lblOwnerR.Size = New System.Drawing.Size(159, 12)
        Me.lblOwnerR.Text = "Owner Name"
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.ForeColor = System.Drawing.Color.DarkRed
        Me.Label7.Location = New System.Drawing.Point(8, 117)
        Me.Label7.Size = New System.Drawing.Size(159, 12)
        Me.Label7.Text = "Registered for personal use for:"
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.Sienna
        Me.Label4.Location = New System.Drawing.Point(10, 58)
        Me.Label4.Size = New System.Drawing.Size(204, 17)
        Me.Label4.Text = "Thank you for purchase"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbl1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl1.ForeColor = System.Drawing.Color.Firebrick
        Me.lbl1.Location = New System.Drawing.Point(10, 41)
        Me.lbl1.Size = New System.Drawing.Size(204, 17)
        Me.lbl1.Text = "Registered."
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.pnlReg)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnReg)
        Me.Controls.Add(Me.txtReg)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblOwner)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblUp)
        Me.Controls.Add(Me.PicUp)
        Me.Menu = Me.mnuMain
        Me.MinimizeBox = False
        Me.Text = "Registration"

    End Sub

#End Region

End Class
