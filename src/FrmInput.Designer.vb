<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInput
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInput))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.lblUp = New System.Windows.Forms.Label()
        Me.PicUp = New System.Windows.Forms.PictureBox()
        Me.lblDesign = New System.Windows.Forms.Label()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.Text = "Cancel"
        Me.MenuItem2.Text = "OK"
        Me.lblUp.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblUp.ForeColor = System.Drawing.Color.Brown
        Me.lblUp.Location = New System.Drawing.Point(4, 3)
        Me.lblUp.Size = New System.Drawing.Size(133, 15)
        Me.lblUp.Text = "Input"
        Me.PicUp.Image = CType(resources.GetObject("PicUp.Image"), System.Drawing.Image)
        Me.PicUp.Location = New System.Drawing.Point(0, 0)
        Me.PicUp.Size = New System.Drawing.Size(240, 25)
        Me.PicUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.lblDesign.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblDesign.ForeColor = System.Drawing.Color.Brown
        Me.lblDesign.Location = New System.Drawing.Point(11, 35)
        Me.lblDesign.Size = New System.Drawing.Size(219, 38)
        Me.lblDesign.Text = "Please enter text :"
        Me.txtInput.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtInput.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtInput.Location = New System.Drawing.Point(23, 80)
        Me.txtInput.Size = New System.Drawing.Size(207, 19)
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.txtInput)
        Me.Controls.Add(Me.lblDesign)
        Me.Controls.Add(Me.lblUp)
        Me.Controls.Add(Me.PicUp)
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Text = "Extensions Editor"

    End Sub
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents lblDesign As System.Windows.Forms.Label
    Friend WithEvents PicUp As System.Windows.Forms.PictureBox
    Friend WithEvents lblUp As System.Windows.Forms.Label
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu

End Class
