''' <summary>
''' A file picker that shows the current drive's root in a tree and returns the chosen path through
''' Relations.Results when the form closes. Folders that may hold entries get a placeholder child
''' "/" so they show an expand marker. BeforeExpand swaps that placeholder for real entries the
''' first time a folder opens. AfterSelect keeps FilePath current. Closing refuses to close without
''' a file unless cancel was chosen, and cancel clears Results. The code treats image index 0 as a
''' folder and takes other indices from Functions.GetIcon by extension.
''' </summary>
Public Class FrmBrowse

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Variables"
    ''' <summary>
    ''' Set only by MenuItem1. It makes Closing skip the file check and return an empty Results.
    ''' </summary>
    Dim CancelP As Boolean
    ''' <summary>
    ''' Empty whenever the selection is a folder or nothing, and Closing blocks the close while it
    ''' stays empty.
    ''' </summary>
    Dim FilePath As String
#End Region

    Private Sub FrmBrowse_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If CancelP = False Then

            If FilePath = "" Then
                MessageBox.Show("Select a file first.", "Browse", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                ' Setting e.Cancel keeps the form open so the user can still pick a file.
                e.Cancel = True
            Else
                Relations.Results = FilePath
            End If
        Else
            Relations.Results = ""
        End If
    End Sub

    Private Sub FrmBrowse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Tree.BeginUpdate()

        Dim FName() As String = IO.Directory.GetDirectories("\")
        For i As Integer = 0 To FName.Length - 1
            Dim node As New TreeNode
            node.Text = Functions.GetName(FName(i))
            ' Mono lists the root's folders as "\/usr", which it then reads as a network path.
            FName(i) = "\" & node.Text
            node.ImageIndex = 0
            node.SelectedImageIndex = 0
            Try
                ' A folder named "windows" gets the placeholder without its contents being read.
                ' GoTo Added jumps past the probe below.
                If Functions.GetName(FName(i)).ToLower = "windows" Then node.Nodes.Add("/") : GoTo Added
                ' A placeholder is added only if the folder has subfolders or files. If reading
                ' fails, the catch leaves the node without an expand marker.
                If IO.Directory.GetDirectories(FName(i)).Length > 0 OrElse _
                    IO.Directory.GetFiles(FName(i)).Length > 0 Then node.Nodes.Add("/")
            Catch : End Try
Added:      Tree.Nodes.Add(node)
        Next
        ' Root files are added after all root folders, so folders list first.
        FName = IO.Directory.GetFiles("\")
        For i As Integer = 0 To FName.Length - 1
            Dim node As New TreeNode
            node.Text = Functions.GetName(FName(i))
            node.ImageIndex = Functions.GetIcon(IO.Path.GetExtension(node.Text))
            node.SelectedImageIndex = node.ImageIndex
            Tree.Nodes.Add(node)
        Next

        Tree.EndUpdate()
        Tree.Focus()
    End Sub

    Private Sub FrmBrowse_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        On Error Resume Next
        PicUp.Width = Me.Width
        lblUp.Width = Me.Width - lblUp.Left

        ' For example, height 300, label height 20 and tree top 30 give a tree height of 242. The
        ' label then sits at 30 + 242 + 4 = 276.
        Tree.Height = Me.Height - 8 - lblFile.Height - Tree.Top
        Tree.Width = Me.Width - Tree.Left * 2

        lblFile.Top = Tree.Top + Tree.Height + 4
        lblFile.Width = Me.Width - lblFile.Left * 2
    End Sub

    Private Sub Tree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree.AfterSelect
        If Tree.SelectedNode.ImageIndex <> 0 Then
            lblFile.Text = Tree.SelectedNode.Text
            ' FullPath joins node texts from the root, and the leading "\" makes it root-based, so
            ' file a.txt under docs gives "\docs\a.txt".
            FilePath = "\" & Tree.SelectedNode.FullPath
        Else
            lblFile.Text = "Select a file."
            FilePath = ""
        End If
    End Sub

    Private Sub Tree_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles Tree.BeforeExpand
        Tree.BeginUpdate()
        ' The folder is filled only while its first child is still the placeholder, so later
        ' expands leave it unchanged.
        If e.Node.Nodes(0).Text = "/" Then

            Dim FName() As String = IO.Directory.GetDirectories("\" & e.Node.FullPath)

            If FName.Length > 0 Then

                ' The first subfolder reuses the placeholder node instead of adding a new one, so
                ' no "/" entry is left behind.
                e.Node.Nodes(0).Text = Functions.GetName(FName(0))
                e.Node.Nodes(0).ImageIndex = 0
                e.Node.Nodes(0).SelectedImageIndex = 0

                Try
                    If IO.Directory.GetDirectories(FName(0)).Length > 0 OrElse _
                            IO.Directory.GetFiles(FName(0)).Length > 0 Then e.Node.Nodes(0).Nodes.Add("/")
                Catch : End Try

                For i As Integer = 1 To FName.Length - 1
                    Dim node As New TreeNode
                    node.Text = Functions.GetName(FName(i))
                    node.ImageIndex = 0
                    node.SelectedImageIndex = 0
                    Try
                        If IO.Directory.GetDirectories(FName(i)).Length > 0 OrElse _
                            IO.Directory.GetFiles(FName(i)).Length > 0 Then node.Nodes.Add("/")
                    Catch : End Try

                    e.Node.Nodes.Add(node)
                Next
            End If

            Dim FileName() As String = IO.Directory.GetFiles("\" & e.Node.FullPath)

            If FileName.Length > 0 Then
                Dim num As Integer = 0
                ' The placeholder survives only when there were no subfolders. For files a.txt and
                ' b.txt, it becomes a.txt, num becomes 1, and the loop adds only b.txt.
                If e.Node.Nodes(0).Text = "/" Then
                    e.Node.Nodes(0).Text = Functions.GetName(FileName(0))
                    e.Node.Nodes(0).ImageIndex = Functions.GetIcon(IO.Path.GetExtension(e.Node.Nodes(0).Text))
                    e.Node.Nodes(0).SelectedImageIndex = e.Node.Nodes(0).ImageIndex
                    num = 1
                End If
                For i As Integer = num To FileName.Length - 1
                    Dim node As New TreeNode
                    node.Text = Functions.GetName(FileName(i))
                    node.ImageIndex = Functions.GetIcon(IO.Path.GetExtension(node.Text))
                    node.SelectedImageIndex = node.ImageIndex
                    e.Node.Nodes.Add(node)
                Next
            End If
        End If
        Tree.EndUpdate()
    End Sub

    Private Sub lblFile_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFile.TextChanged
        ' Matches the exact text AfterSelect writes for a folder, so that prompt shows red and any
        ' file name shows green.
        If lblFile.Text = "Select a file." Then
            lblFile.ForeColor = System.Drawing.Color.Firebrick
        Else
            lblFile.ForeColor = System.Drawing.Color.DarkGreen
        End If
    End Sub

    ''' <summary>
    ''' Closes without setting CancelP, so Closing checks for a file and passes it on.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        CancelP = True
        Me.Close()
    End Sub

    Private Sub Tree_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Tree.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            ' Enter on a folder with children opens or closes it. Otherwise it acts like MenuItem2
            ' and tries to accept the selection.
            If Tree.SelectedNode.ImageIndex = 0 And (Tree.SelectedNode.GetNodeCount(False) <> 0) Then
                Tree.SelectedNode.Toggle()
            Else
                MenuItem2_Click(Nothing, Nothing)
            End If
        End If
    End Sub
End Class
