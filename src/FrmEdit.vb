' Lets the user view, change or delete the registry entries that tie a file extension to its
' program and icon, under the classes root. LoadInfo reads the extension key's default value as
' the file-type name. It then fills txtProg from that type's Shell\Open\Command key and txtIcon
' from its DefaultIcon key. Saving writes both boxes back to those same keys. Deleting removes the
' keys and the matching row in Relations.MainList. lblExt.Text must already hold the extension
' before LoadInfo or any save or delete runs, and DontPrompt tells the Closing handler whether to
' ask about saving.
Imports OpenNETCF.Win32
Public Class FrmEdit

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' File-type name taken from the extension key's default value. LoadInfo sets it and saving
    ''' re-reads it; delete uses it to find the file-type key.
    ''' </summary>
    Public extPath As String
    Private DontPrompt As Boolean = False

    Public Sub LoadInfo()
        Try
            Dim MainKey As RegistryKey
            MainKey = Registry.ClassesRoot.OpenSubKey(Me.lblExt.Text, False)
            extPath = MainKey.GetValue("")
            MainKey.Close()
            MainKey = Registry.ClassesRoot.OpenSubKey(extPath & "\Shell\Open\Command\", False)
            Me.txtProg.Text = MainKey.GetValue("")
            MainKey.Close()
            MainKey = Registry.ClassesRoot.OpenSubKey(extPath & "\DefaultIcon\", False)
            Me.txtIcon.Text = MainKey.GetValue("")
            MainKey.Close()
        Catch ex As Exception
            MessageBox.Show("This file extension is not editable ..", "Edit Ext.", _
            MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.MenuItem2.Enabled = False
            Me.btnEdit.Enabled = False
            Me.btnIcon.Enabled = False
        End Try
    End Sub
    Private Sub FrmEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles MyBase.Closing
        ' The save prompt appears only on an undeliberate close of an editable extension. When
        ' LoadInfo has disabled btnEdit, the form closes without asking.
        If DontPrompt = False And Me.btnEdit.Enabled = True Then
            If MessageBox.Show("Do you want to save changes?", "Save Changes", _
           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
           = DialogResult.Yes Then
                ' Cancels this close because MenuItem2_Click closes the form itself after saving,
                ' and its DontPrompt stops this prompt from repeating. Answering No lets the close
                ' go ahead unsaved.
                e.Cancel = True
                MenuItem2_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub FrmEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.btnEdit.Focus()
    End Sub

    Private Sub FrmEdit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Resize
        ' Keeps the header picture full width, stretches the header label to the right edge and
        ' keeps lblExt 4 pixels from that edge; any layout error is ignored.
        On Error Resume Next
        Me.PicUp.Width = Me.Width
        Me.lblUp.Width = Me.Width - Me.lblUp.Left
        Me.lblExt.Left = Me.Width - Me.lblExt.Width - 4
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        ' Swaps the main buttons for the program panel; Button5 or Enter in txtProg swaps them
        ' back.
        Me.pnlEdit.Visible = True
        Me.btnOpen.Focus()
        Me.btnEdit.Visible = False
        Me.btnIcon.Visible = False
        Me.Button2.Visible = False
    End Sub

    Private Sub btnIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIcon.Click
        ' Swaps the main buttons for the icon panel; Button4 or Enter in txtIcon swaps them back.
        Me.pnlIcon.Visible = True
        Me.Button7.Focus()
        Me.btnEdit.Visible = False
        Me.btnIcon.Visible = False
        Me.Button2.Visible = False
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.btnEdit.Visible = True
        Me.btnIcon.Visible = True
        Me.Button2.Visible = True
        Me.pnlIcon.Visible = False
        Me.btnEdit.Focus()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.btnEdit.Visible = True
        Me.btnIcon.Visible = True
        Me.Button2.Visible = True
        Me.pnlEdit.Visible = False
        Me.btnEdit.Focus()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Set before the Try so both the success and the failure path close without the save
        ' prompt.
        DontPrompt = True
        Try
            Dim MainKey As RegistryKey
            ' The file-type name is read again here, so the save goes to the extension's current
            ' type. The two target keys are then opened writable.
            MainKey = Registry.ClassesRoot.OpenSubKey(Me.lblExt.Text, False)
            extPath = MainKey.GetValue("")
            MainKey.Close()
            MainKey = Registry.ClassesRoot.OpenSubKey(extPath & "\Shell\Open\Command\", True)
            MainKey.SetValue("", Me.txtProg.Text)
            MainKey.Close()
            MainKey = Registry.ClassesRoot.OpenSubKey(extPath & "\DefaultIcon\", True)
            MainKey.SetValue("", Me.txtIcon.Text)
            MainKey.Close()
            MessageBox.Show("Changes saved", Me.lblExt.Text, _
              MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Me.Close()
        Catch
            MessageBox.Show("Cannot save changes.", "Error", _
            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Me.Close()
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show("Are you sure you want to delete it?", "Delete Extension", _
                 MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
                         DialogResult.Yes Then
            DontPrompt = True
            Try
                ' A failure on the file-type key is ignored so the extension key is still removed; a
                ' file-type key that another extension also names is kept.
                Try
                    If Not IsShared(extPath, Me.lblExt.Text) Then Registry.ClassesRoot.DeleteSubKeyTree(extPath)
                Catch
                End Try

                ' If this fails, the list row is kept and the error message is shown instead.
                Registry.ClassesRoot.DeleteSubKeyTree(Me.lblExt.Text)
                ' Drops the selected row from the main list, then selects the first remaining row,
                ' if any.
                Relations.MainList.Items.RemoveAt(Relations.MainList.SelectedIndices(0))
                If Relations.MainList.Items.Count > 0 Then Relations.MainList.Items(0).Selected = True
                MessageBox.Show("Extension deleted .", "Delete Extension", _
                 MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Me.Close()
            Catch
                MessageBox.Show("Unable to delete extension.", "Error", _
                MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Me.Close()
            End Try
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Closing through this menu item discards edits without asking.
        DontPrompt = True
        Me.Close()
    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim newfrm As New FrmBrowse
        newfrm.lblUp.Text = "Browse for program."
        newfrm.ShowDialog()
        ' An empty Relations.Results leaves both boxes unchanged.
        If Relations.Results = "" Then Exit Sub
        ' Quotes the path and adds "%1" so the shell passes the opened file to the program. For
        ' example, \Windows\app.exe becomes "\Windows\app.exe" "%1".
        Me.txtProg.Text = """" & Relations.Results & """ ""%1"""
        If MessageBox.Show("Do you want to set the extension's icon to this program's icon?", "Icon", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            ' The unquoted path plus ",0" names the first icon in that file.
            Me.txtIcon.Text = Relations.Results & ",0"
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim newfrm As New FrmBrowse
        newfrm.lblUp.Text = "Browse for excecutable file."
        newfrm.ShowDialog()
        If Relations.Results = "" Then Exit Sub
        Me.txtIcon.Text = Relations.Results & ",0"
    End Sub

    Private Sub txtIcon_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIcon.KeyPress
        ' Enter acts like Button4 and returns from the icon panel to the main buttons.
        If e.KeyChar = ControlChars.Cr Then
            Me.Button4_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtProg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProg.KeyPress
        ' Enter acts like Button5 and returns from the program panel to the main buttons.
        If e.KeyChar = ControlChars.Cr Then
            Me.Button5_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Hides the help panel and moves focus back to btnOpen.
        Me.pnlHelp.Visible = False
        Me.btnOpen.Focus()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Shows the help panel with focus on its close button.
        Me.pnlHelp.Visible = True
        Me.btnClose.Focus()
    End Sub
End Class
