' Main window of a file-type association editor that uses the OpenNETCF registry wrapper: it lists
' the extension keys under HKEY_CLASSES_ROOT and lets the user add, search, edit and delete them.
' On load an unregistered copy counts its runs in a LocalMachine value and sets Expired after the
' limit, which leaves the list empty and blocks adding and searching. Add, search, double-click
' and the context Edit item each open FrmEdit the same way: set its lblExt text, call LoadInfo,
' then ShowDialog. Add and search read the typed text from Results after a FrmInput dialog closes.
' InList checks for duplicates against the list view, not the registry.
Imports OpenNETCF.Win32

Partial Public Class FrmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Holds the name of the key the deleted extension points to; only the delete handler sets and
    ''' reads it.
    ''' </summary>
    Private extPath As String
    
    ''' <summary>
    ''' Entry point that runs FrmMain as the application's main form.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New FrmMain)
    End Sub

    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Call The Function That Check The Trial Mode.
        ' If Program is Not Registred and In the Trial Mode, Increment The Number of Times Used.
        If Not IsReady() Then
            ' CreateSubKey opens the key, or creates it on the first run.
            Dim Reg As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Soft Ready\")
            Dim TimesUsed As Integer
            Try
                ' If the value is missing or cannot convert to Integer, the run count is zero.
                TimesUsed = Reg.GetValue("ReadT")
            Catch
                TimesUsed = 0
            End Try
            ' Runs with counts 0 through 6 are allowed, seven in all. At count 0 the message says
            ' 6 more runs and stores 1; at count 6 it says 0 and stores 7, so the next start
            ' expires.
            If TimesUsed >= 7 Then
                MessageBox.Show("Trial mode expired, To continue using the program please regisrer.", _
                    "Register", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                ' Set The Expired Variable True.
                Expired = True
            Else
                MessageBox.Show("You are running in trial mode now, You can run the program for " & CStr(6 - TimesUsed) & " more times only.", _
                    "Register", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Reg.SetValue("ReadT", TimesUsed + 1)
            End If
            Reg.Close()
        End If

        If Not Expired Then

            ' Only names that start with "." are treated as extensions, so ".txt" is listed and
            ' ProgID keys such as "txtfile" are skipped.
            Dim RootNames() As String = Registry.ClassesRoot.GetSubKeyNames()
            ' BeginUpdate and EndUpdate stop the list from redrawing once per item while it fills.
            lstExt.BeginUpdate()
            Application.DoEvents()
            Dim i As Integer
            For i = 0 To RootNames.Length - 1
                If Strings.Left(RootNames(i), 1) = "." Then
                    Dim l As New ListViewItem
                    l.Text = RootNames(i)
                    l.ImageIndex = 0
                    lstExt.Items.Add(l)
                End If
            Next
            lstExt.EndUpdate()
            ' Set The Main ListView.
            MainList = lstExt
            lstExt.Focus()
        End If
    End Sub

    Private Sub FrmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Any assignment that fails, such as a negative size on a very small form or a missing
        ' column, is skipped and the rest still run.
        On Error Resume Next
        lstExt.Width = Width - (lstExt.Left * 2)
        lstExt.Height = Height - lstExt.Top - (lblHold.Height * 2)
        ' Example: with Height 300 and lblHold.Height 20, Top = 300 - 20 - 10 = 270. The backslash
        ' is integer division.
        lblHold.Top = Height - lblHold.Height - (lblHold.Height \ 2)
        lblHold.Width = Width - (lblHold.Left * 2)
        PicUp.Width = Width
        lblUp.Width = Width - lblUp.Left
        ' Leaves 45 pixels of the list width outside the single column.
        lstExt.Columns(0).Width = lstExt.Width - 45
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Application.Exit()
    End Sub

#Region " Context Menu Functions "

    Private Sub cmnuExt_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuExt.Popup
        ' Edit and Delete are enabled only while an item is selected, so their handlers normally
        ' have an index to read.
        If lstExt.SelectedIndices.Count = 0 Then
            mnuEdit.Enabled = False
            mnuDelete.Enabled = False
        Else
            mnuEdit.Enabled = True
            mnuDelete.Enabled = True
        End If
    End Sub

    Private Sub mnuEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEdit.Click
        If lstExt.SelectedIndices.Count = 0 Then Exit Sub
        Dim frmE As New FrmEdit
        ' Only the first selected item is edited.
        frmE.lblExt.Text = lstExt.Items(lstExt.SelectedIndices(0)).Text
        frmE.LoadInfo()
        frmE.ShowDialog()
    End Sub

#End Region

#Region " Menu Functions "

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        If Expired Then
            MessageBox.Show("Sorry, Trial mode expired", _
                "Register", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        If Not IsReady() Then
            MessageBox.Show("Sorry, This function is not available in trial mode", _
                "Register", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim frmI As New FrmInput
        ' After the dialog closes, Results holds the typed text; an empty string ends the command.
        frmI.LoadForm("Type the new extension letters:" & ControlChars.CrLf & "For Examble : .jpg", "")
        frmI.ShowDialog()
        Dim NewExt As String = Results
        If NewExt = "" Then Exit Sub
        ' Input without a leading dot gets one, so "jpg" becomes ".jpg".
        If Strings.Left(NewExt, 1) <> "." Then
            NewExt = "." & NewExt
        End If
        ' The check ignores letter case, as the registry's key names do.
        If InList(NewExt) Then
            MessageBox.Show("An extension with this letters exist.", _
                "New extension", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' Example for ".jpg": the ".jpg" key's default value becomes "jpgopenfile", and the key
        ' "jpgopenfile" gets ".jpg File" plus empty DefaultIcon and Shell\Open\Command subkeys for
        ' FrmEdit to fill.
        Dim NewKey As RegistryKey = Registry.ClassesRoot.CreateSubKey(NewExt)
        NewKey.SetValue("", Strings.Right(NewExt, NewExt.Length - 1) & "openfile")
        NewKey.Close()
        NewKey = Registry.ClassesRoot.CreateSubKey(Strings.Right(NewExt, NewExt.Length - 1) & "openfile")
        NewKey.SetValue("", NewExt & " File")
        Dim NewSubKey As RegistryKey = NewKey.CreateSubKey("DefaultIcon")
        NewSubKey.Close()
        NewSubKey = NewKey.CreateSubKey("Shell\Open\Command\")
        NewSubKey.Close()
        NewKey.Close()

        Dim l As New ListViewItem
        l.Text = NewExt
        l.ImageIndex = 0
        ' The new row is added at the end of the list and selected. DoEvents lets the selection
        ' show before the message box appears.
        lstExt.Items.Add(l)
        lstExt.Items(lstExt.Items.Count - 1).Selected = True
        Application.DoEvents()
        MessageBox.Show("Extension created succesufully.", _
            "New Extension", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Dim frmE As New FrmEdit
        frmE.lblExt.Text = l.Text
        frmE.LoadInfo()
        frmE.ShowDialog()

    End Sub

    ''' <summary>
    ''' Linear, case-insensitive scan that stops at the first match; an empty list returns False.
    ''' </summary>
    Function InList(ByVal Str As String) As Boolean
        Dim Res As Boolean = False
        For i As Integer = 0 To lstExt.Items.Count - 1
            If LCase(lstExt.Items(i).Text) = LCase(Str) Then
                Res = True
                Exit For
            End If
        Next
        Return Res
    End Function

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        If lstExt.SelectedIndices.Count = 0 Then Exit Sub
        ' The default button is No, so pressing Enter does not delete.
        If MessageBox.Show("Are you sure?", "Delete Extension", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            Try
                Dim ExtName As String = lstExt.Items(lstExt.SelectedIndices(0)).Text
                ' Open The Extension Key To Know The Path.
                Dim extReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(ExtName, False)
                ' The extension's default value names the ProgID key. If the extension key is
                ' gone, OpenSubKey yields nothing and the outer Catch reports the failure.
                extPath = extReg.GetValue("")
                extReg.Close()
                ' Delete The Key The Extension Points To, If It Exists And No Other Extension Points To It.
                Try
                    If Not IsShared(extPath, ExtName) Then Registry.ClassesRoot.DeleteSubKeyTree(extPath)
                Catch
                End Try
                ' Now Delete The Extension.
                Registry.ClassesRoot.DeleteSubKeyTree(ExtName)
                ' After removal the first row is selected, if any remain, so a later Delete or
                ' Edit has a target.
                Relations.MainList.Items.RemoveAt(Relations.MainList.SelectedIndices(0))
                If Relations.MainList.Items.Count > 0 Then Relations.MainList.Items(0).Selected = True
                MessageBox.Show("Extension deleted .", _
                    "Delete Extension", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Catch
                MessageBox.Show("Unable to delete extension.", _
                        "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub

    Private Sub lstExt_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstExt.ItemActivate
        ' Reuses the Edit handler, which ignores its arguments, so activation opens the same
        ' dialog.
        mnuEdit_Click(Nothing, Nothing)
    End Sub

#End Region

#Region " More Menu Functions"

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' Only Expired is checked here, so search still works in trial mode, unlike adding.
        If Expired Then
            MessageBox.Show("Sorry, Trial mode expired." & Chr(13) & Chr(10) & "Register to view extensions.", _
                "Register", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim frmI As New FrmInput
        frmI.LoadForm("Write all or part of the extension letters:", "")
        frmI.ShowDialog()
        If Results = "" Then
            Exit Sub
        Else
            For i As Integer = 0 To lstExt.Items.Count - 1
                ' Case-insensitive substring match: InStr returns 0 when the text is not found, so
                ' "PG" matches ".jpg". Only the first match in list order is opened.
                If InStr(lstExt.Items(i).Text.ToLower, Results.ToLower) Then
                    lstExt.Items(i).Selected = True
                    Dim frmE As New FrmEdit
                    frmE.lblExt.Text = lstExt.Items(i).Text
                    frmE.LoadInfo()
                    frmE.ShowDialog()
                    Exit Sub
                End If
            Next
            MessageBox.Show("Extension not found.", _
                "Search", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If
    End Sub

#End Region

   
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Opens the registration dialog modally.
        Dim frmRg As New FrmReg
        frmRg.ShowDialog()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Opens the About dialog modally.
        Dim frmAb As New FrmAbout
        frmAb.ShowDialog()
    End Sub
End Class
