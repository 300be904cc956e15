Imports System.Reflection
Imports Win32 = Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on a thread of their own, in a registry folder of the tests' own,
''' and answers the modal dialogs from outside with a timer, as a user would.
''' </summary>
Module Ui
    ' The texts of the message boxes, in the order they showed.
    Public Shown As New List(Of String)
    Private Answers As New Queue(Of Action(Of Form))
    Private Seen As New HashSet(Of Form)
    Private Failure As Exception

    Sub New()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", IO.Path.Combine(IO.Path.GetTempPath(), "fee-tests-" & Process.GetCurrentProcess().Id))
    End Sub

    ''' <summary>A fresh, unregistered install with .txt and .jpg, and .xyz whose class key is missing.</summary>
    Public Sub Fresh()
        For Each Name As String In Win32.Registry.ClassesRoot.GetSubKeyNames()
            Win32.Registry.ClassesRoot.DeleteSubKeyTree(Name)
        Next
        Win32.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE", False)
        Seed(".txt", "txtfile")
        Seed(".jpg", "jpgfile")
        Win32.Registry.ClassesRoot.CreateSubKey(".xyz").SetValue("", "xyzfile")
        Relations.Expired = False
        Relations.MainList = Nothing
        Relations.Results = ""
        Shown.Clear() : Answers.Clear() : Seen.Clear() : Failure = Nothing
    End Sub

    Private Sub Seed(ByVal Ext As String, ByVal ClassName As String)
        Win32.Registry.ClassesRoot.CreateSubKey(Ext).SetValue("", ClassName)
        Win32.Registry.ClassesRoot.CreateSubKey(ClassName & "\DefaultIcon").SetValue("", "\Windows\" & ClassName & ".exe,0")
        Win32.Registry.ClassesRoot.CreateSubKey(ClassName & "\Shell\Open\Command").SetValue("", """\Windows\" & ClassName & ".exe"" ""%1""")
    End Sub

    Public Function Value(ByVal Root As Win32.RegistryKey, ByVal Key As String, Optional ByVal Name As String = "") As Object
        Dim K As Win32.RegistryKey = Root.OpenSubKey(Key)
        If K Is Nothing Then Return Nothing
        Return K.GetValue(Name)
    End Function

    Public Function ReadT() As Object
        Return Value(Win32.Registry.LocalMachine, "SOFTWARE\Microsoft\Soft Ready", "ReadT")
    End Function

    ''' <summary>Each modal dialog that opens from now on takes the next answer.</summary>
    Public Sub Reply(ByVal ParamArray Actions() As Action(Of Form))
        For Each A As Action(Of Form) In Actions
            Answers.Enqueue(A)
        Next
    End Sub

    ''' <summary>Clicks the message box's button with this text.</summary>
    Public Function Press(ByVal Text As String) As Action(Of Form)
        Return Sub(F) F.Controls.OfType(Of Button)().First(Function(B) B.Text = Text).PerformClick()
    End Function

    ''' <summary>Types into FrmInput and confirms with OK.</summary>
    Public Function Type(ByVal Text As String) As Action(Of Form)
        Return Sub(F)
                   CType(F, FrmInput).txtInput.Text = Text
                   CType(F, FrmInput).MenuItem2.PerformClick()
               End Sub
    End Function

    Public Sub Pick(ByVal Main As FrmMain, ByVal Ext As String)
        Main.lstExt.Items.Cast(Of ListViewItem)().First(Function(I) I.Text = Ext).Selected = True
    End Sub

    Public Function Names(ByVal Main As FrmMain) As String()
        Return Main.lstExt.Items.Cast(Of ListViewItem)().Select(Function(I) I.Text).OrderBy(Function(T) T).ToArray()
    End Function

    Public Sub Key(ByVal Target As Control, ByVal KeyChar As Char)
        Target.GetType().GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {New KeyPressEventArgs(KeyChar)})
    End Sub

    ''' <summary>Starts the program's main window as FrmMain.Main does, answering its start.</summary>
    Public Function Start(ByVal ParamArray Actions() As Action(Of Form)) As FrmMain
        Reply(Actions)
        Dim Main As New FrmMain
        Main.Show()
        Return Main
    End Function

    ''' <summary>Runs Body on a thread of its own with the answering timer, then closes what is open.</summary>
    Public Sub Run(ByVal Body As Action)
        Dim T As New Threading.Thread(
            Sub()
                Dim Clock As New Timer With {.Interval = 50}
                AddHandler Clock.Tick, AddressOf Answer
                Clock.Start()
                Try
                    Body()
                Catch ex As Exception
                    If Failure Is Nothing Then Failure = ex
                End Try
                Clock.Stop()
                For Each F As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    F.Dispose()
                Next
            End Sub)
        T.SetApartmentState(Threading.ApartmentState.STA)
        T.Start()
        If Not T.Join(TimeSpan.FromSeconds(60)) Then
            T.Abort()
            Throw New TimeoutException("Still open after: " & String.Join(" / ", Shown) & " " & Failure?.Message)
        End If
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
        Assert.Empty(Answers)
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        Dim Open As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(F) F.Modal AndAlso F.Visible AndAlso Not Seen.Contains(F))
        If Open Is Nothing Then Exit Sub
        Dim Text As FieldInfo = Open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' A message box gets its buttons once it is laid out.
        If Text IsNot Nothing AndAlso Not Open.Controls.OfType(Of Button)().Any() Then Exit Sub
        Seen.Add(Open)
        If Text IsNot Nothing Then Shown.Add(CStr(Text.GetValue(Open)))
        ' The answer runs from the dialog's own message loop, so that the timer is free for the
        ' dialogs that the answer opens in turn.
        Dim Next_ As Action(Of Form) = If(Answers.Count = 0, Nothing, Answers.Dequeue())
        Open.BeginInvoke(Sub()
                             Try
                                 If Next_ Is Nothing Then Throw New Exception("No answer for " & Open.Text & ": " & String.Join(" / ", Shown))
                                 Next_(Open)
                             Catch ex As Exception
                                 If Failure Is Nothing Then Failure = ex
                                 Open.Close()
                             End Try
                         End Sub)
    End Sub
End Module
