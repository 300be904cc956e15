''' <summary>
''' Asks the user for one line of text. LoadForm sets the prompt and default before showing. Every
''' close path ends in the Closing handler, which writes the text to Relations.Results, or an empty
''' string when MenuItem1 cancelled.
''' </summary>
Public Class FrmInput
    Dim Cancel As Boolean = False

    Public Sub LoadForm(ByVal Text As String, Optional ByVal DefaultInput As String = "")
        Me.lblDesign.Text = Text
        Me.txtInput.Text = DefaultInput
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Close()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Nothing resets this flag, so a reused instance keeps returning an empty string after one
        ' cancel.
        Cancel = True
        Close()
    End Sub
    Private Sub FrmInput_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing with the window's own close button leaves Cancel False, so the typed text is
        ' returned as with MenuItem2.
        If Cancel = False Then
            Relations.Results = Me.txtInput.Text
        Else
            Relations.Results = ""
        End If
    End Sub
    Private Sub FrmInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtInput.Focus()
    End Sub
    Private Sub txtInput_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput.KeyPress
        ' Enter acts like OK.
        If e.KeyChar = ControlChars.Cr Then
            ' Both arguments are Nothing, which is fine because MenuItem2_Click never reads them.
            MenuItem2_Click(Nothing, Nothing)
        End If
    End Sub
    Private Sub FrmInput_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next
        Me.PicUp.Width = Me.Width
        Me.lblUp.Width = Me.Width - Me.lblUp.Left
    End Sub
End Class
