Imports OpenNETCF.Win32
Imports OpenNETCF
''' <summary>
''' Registration form for the device owner. On load it shows the owner name and shows the
''' registration panel only when IsReady finds a matching stored key. The Register button compares
''' the typed key with LoadExtension. On a match it writes the key to the local-machine value that
''' IsReady reads, then exits so a restart picks it up. On a mismatch it warns and closes.
''' </summary>
Public Class FrmReg
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub btnReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReg.Click
        ' The expected key is recomputed from the current owner name on each click, so it must
        ' match exactly, case included.
        If LoadExtension() = txtReg.Text Then
            Dim Reg As RegistryKey
            Reg = OpenNETCF.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Soft Ready\", True)
            Reg.SetValue("Ready", txtReg.Text)
            MessageBox.Show("Thank you for purchase , Restart the program to complete the registration.", "Registeration", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Application.Exit()
        Else
            MessageBox.Show("Invaild registration key.!", "Registration", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Close()
        End If
    End Sub


    Private Sub FrmReg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblOwner.Text = GetOwner()
        lblOwnerR.Text = lblOwner.Text
        ' IsReady also returns False when the registry value is missing or unreadable, so the
        ' panel stays hidden.
        pnlReg.Visible = IsReady()
    End Sub

    Private Sub FrmReg_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Any error from setting the widths is ignored, and the next line still runs.
        On Error Resume Next
        PicUp.Width = Me.Width
        lblUp.Width = Me.Width - lblUp.Left
    End Sub

    Private Sub mnuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Close()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim Frm As New FrmAbout
        Frm.ShowDialog()
    End Sub

End Class
