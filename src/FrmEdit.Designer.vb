Partial Class FrmEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PicUp As System.Windows.Forms.PictureBox
    Friend WithEvents lblUp As System.Windows.Forms.Label
    Friend WithEvents lblQues As System.Windows.Forms.Label
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnIcon As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents pnlEdit As System.Windows.Forms.Panel
    Friend WithEvents lblEdit As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents txtProg As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents lblExt As System.Windows.Forms.Label
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents pnlIcon As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents txtIcon As System.Windows.Forms.TextBox
    Friend WithEvents lblIcon As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents pnlHelp As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEdit))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.lblUp = New System.Windows.Forms.Label
        Me.PicUp = New System.Windows.Forms.PictureBox
        Me.lblQues = New System.Windows.Forms.Label
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnIcon = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.pnlEdit = New System.Windows.Forms.Panel
        Me.pnlHelp = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblHelp = New System.Windows.Forms.Label
        Me.btnHelp = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.btnOpen = New System.Windows.Forms.Button
        Me.txtProg = New System.Windows.Forms.TextBox
        Me.lblEdit = New System.Windows.Forms.Label
        Me.lblExt = New System.Windows.Forms.Label
        Me.pnlIcon = New System.Windows.Forms.Panel
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.txtIcon = New System.Windows.Forms.TextBox
        Me.lblIcon = New System.Windows.Forms.Label
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.Text = "Cancel All"
        Me.MenuItem2.Text = "Save All"
        Me.lblUp.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblUp.ForeColor = System.Drawing.Color.Brown
        Me.lblUp.Location = New System.Drawing.Point(4, 3)
        Me.lblUp.Size = New System.Drawing.Size(133, 15)
        Me.lblUp.Text = "Edit Extension"
        Me.PicUp.Image = CType(resources.GetObject("PicUp.Image"), System.Drawing.Image)
        Me.PicUp.Location = New System.Drawing.Point(0, 0)
        Me.PicUp.Size = New System.Drawing.Size(240, 25)
        Me.PicUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.lblQues.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblQues.ForeColor = System.Drawing.Color.Brown
        Me.lblQues.Location = New System.Drawing.Point(8, 33)
        Me.lblQues.Size = New System.Drawing.Size(194, 29)
        Me.lblQues.Text = "What do you want to do with this extension ?"
        Me.btnEdit.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnEdit.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnEdit.Location = New System.Drawing.Point(26, 69)
        Me.btnEdit.Size = New System.Drawing.Size(190, 22)
        Me.btnEdit.Text = "Edit its default program"
        Me.btnIcon.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnIcon.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnIcon.Location = New System.Drawing.Point(26, 97)
        Me.btnIcon.Size = New System.Drawing.Size(190, 22)
        Me.btnIcon.Text = "Change its icon"
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Button2.ForeColor = System.Drawing.Color.Brown
        Me.Button2.Location = New System.Drawing.Point(26, 125)
        Me.Button2.Size = New System.Drawing.Size(190, 22)
        Me.Button2.Text = "Delete it"
        Me.pnlEdit.Controls.Add(Me.pnlHelp)
        Me.pnlEdit.Controls.Add(Me.btnHelp)
        Me.pnlEdit.Controls.Add(Me.Button5)
        Me.pnlEdit.Controls.Add(Me.btnOpen)
        Me.pnlEdit.Controls.Add(Me.txtProg)
        Me.pnlEdit.Controls.Add(Me.lblEdit)
        Me.pnlEdit.Location = New System.Drawing.Point(6, 29)
        Me.pnlEdit.Size = New System.Drawing.Size(230, 141)
        Me.pnlEdit.Visible = False
        Me.pnlHelp.Controls.Add(Me.btnClose)
        Me.pnlHelp.Controls.Add(Me.lblHelp)
        Me.pnlHelp.Location = New System.Drawing.Point(3, 2)
        Me.pnlHelp.Size = New System.Drawing.Size(224, 139)
        Me.pnlHelp.Visible = False
        Me.btnClose.BackColor = System.Drawing.Color.Gainsboro
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnClose.ForeColor = System.Drawing.Color.Brown
        Me.btnClose.Location = New System.Drawing.Point(168, 114)
        Me.btnClose.Size = New System.Drawing.Size(51, 17)
        Me.btnClose.Text = "Back"
        Me.lblHelp.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblHelp.ForeColor = System.Drawing.Color.DarkRed
        Me.lblHelp.Location = New System.Drawing.Point(2, 3)
        Me.lblHelp.Size = New System.Drawing.Size(215, 106)
        Me.lblHelp.Text = resources.GetString("lblHelp.Text")
        Me.btnHelp.BackColor = System.Drawing.Color.Gainsboro
        Me.btnHelp.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnHelp.ForeColor = System.Drawing.Color.Firebrick
        Me.btnHelp.Location = New System.Drawing.Point(132, 117)
        Me.btnHelp.Size = New System.Drawing.Size(88, 22)
        Me.btnHelp.Text = "More help"
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Button5.ForeColor = System.Drawing.Color.DarkGreen
        Me.Button5.Location = New System.Drawing.Point(132, 94)
        Me.Button5.Size = New System.Drawing.Size(88, 22)
        Me.Button5.Text = "OK"
        Me.btnOpen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnOpen.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOpen.Location = New System.Drawing.Point(14, 67)
        Me.btnOpen.Size = New System.Drawing.Size(206, 22)
        Me.btnOpen.Text = "Browse for another program"
        Me.txtProg.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtProg.ForeColor = System.Drawing.Color.FromArgb(CType(64, Byte), CType(64, Byte), CType(64, Byte))
        Me.txtProg.Location = New System.Drawing.Point(14, 40)
        Me.txtProg.Size = New System.Drawing.Size(206, 19)
        Me.lblEdit.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblEdit.ForeColor = System.Drawing.Color.Brown
        Me.lblEdit.Location = New System.Drawing.Point(6, 8)
        Me.lblEdit.Size = New System.Drawing.Size(215, 28)
        Me.lblEdit.Text = "The current default program for this extension is :"
        Me.lblExt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblExt.ForeColor = System.Drawing.Color.Gray
        Me.lblExt.Location = New System.Drawing.Point(159, 3)
        Me.lblExt.Size = New System.Drawing.Size(77, 14)
        Me.lblExt.Text = "EXT"
        Me.lblExt.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.pnlIcon.Controls.Add(Me.Button7)
        Me.pnlIcon.Controls.Add(Me.Button4)
        Me.pnlIcon.Controls.Add(Me.txtIcon)
        Me.pnlIcon.Controls.Add(Me.lblIcon)
        Me.pnlIcon.Location = New System.Drawing.Point(6, 29)
        Me.pnlIcon.Size = New System.Drawing.Size(230, 141)
        Me.pnlIcon.Visible = False
        Me.Button7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Button7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Button7.Location = New System.Drawing.Point(14, 65)
        Me.Button7.Size = New System.Drawing.Size(206, 22)
        Me.Button7.Text = "Excecute from another program"
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Button4.ForeColor = System.Drawing.Color.DarkGreen
        Me.Button4.Location = New System.Drawing.Point(132, 91)
        Me.Button4.Size = New System.Drawing.Size(88, 22)
        Me.Button4.Text = "Ok"
        Me.txtIcon.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtIcon.ForeColor = System.Drawing.Color.FromArgb(CType(64, Byte), CType(64, Byte), CType(64, Byte))
        Me.txtIcon.Location = New System.Drawing.Point(14, 40)
        Me.txtIcon.Size = New System.Drawing.Size(206, 19)
        Me.lblIcon.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblIcon.ForeColor = System.Drawing.Color.Brown
        Me.lblIcon.Location = New System.Drawing.Point(6, 8)
        Me.lblIcon.Size = New System.Drawing.Size(215, 28)
        Me.lblIcon.Text = "The current icon for this extension is excecuted from :"
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.pnlEdit)
        Me.Controls.Add(Me.pnlIcon)
        Me.Controls.Add(Me.lblExt)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnIcon)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.lblQues)
        Me.Controls.Add(Me.lblUp)
        Me.Controls.Add(Me.PicUp)
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Text = "Edit Extension"

    End Sub

End Class
