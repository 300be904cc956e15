Module Relations
    ' The text that FrmInput and FrmBrowse hand back when they close.
    Public Results As String
    ' The main window's extension list, which the editor updates after a delete.
    Public MainList As ListView
    ' Set when the trial count has run out.
    Public Expired As Boolean
End Module
