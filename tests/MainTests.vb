Imports Win32 = Microsoft.Win32

''' <summary>
''' Covers start-up: the trial counter kept as ReadT under SOFTWARE\Microsoft\Soft Ready, the
''' extension list, and the menus that depend on it.
''' </summary>
Public Class MainTests
    Public Sub New()
        Fresh()
    End Sub

    <Fact>
    Public Sub FirstStartCountsATrialRunAndListsTheExtensions()
        Run(Sub()
                Dim Main As FrmMain = Start(Press("OK"))
                Assert.Equal({"You are running in trial mode now, You can run the program for 6 more times only."}, Shown)
                ' A first start writes the count 1, while the message offers 6 more runs.
                Assert.Equal(1, ReadT())
                ' .xyz is listed even though its class key is missing.
                Assert.Equal({".jpg", ".txt", ".xyz"}, Names(Main))
                Assert.Same(Main.lstExt, Relations.MainList)
            End Sub)
    End Sub

    <Fact>
    Public Sub UnreadableCountStartsTheTrialOver()
        ' A ReadT value that is not a number counts as no runs, so the start shows the first-run
        ' message and writes 1.
        Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Soft Ready").SetValue("ReadT", "many")
        Run(Sub()
                Start(Press("OK"))
                Assert.Equal("You are running in trial mode now, You can run the program for 6 more times only.", Shown(0))
                Assert.Equal(1, ReadT())
            End Sub)
    End Sub

    <Fact>
    Public Sub ExpiredStartListsNothingAndRefusesCreateAndSearch()
        ' At 7 the trial has run out. Three boxes are expected across start, create and search,
        ' nothing is listed, and the count stays at 7.
        Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Soft Ready").SetValue("ReadT", 7)
        Run(Sub()
                Dim Main As FrmMain = Start(Press("OK"), Press("OK"), Press("OK"))
                Main.MenuItem7.PerformClick()
                Main.MenuItem8.PerformClick()
                Assert.Equal({"Trial mode expired, To continue using the program please regisrer.",
                              "Sorry, Trial mode expired",
                              "Sorry, Trial mode expired." & vbCrLf & "Register to view extensions."}, Shown)
                Assert.Empty(Main.lstExt.Items)
                Assert.Equal(7, ReadT())
            End Sub)
    End Sub

    <Fact>
    Public Sub ContextMenuEnablesEditAndDeleteOnlyWithASelection()
        Run(Sub()
                Dim Main As FrmMain = Start(Press("OK"))
                ' The popup handler only runs when the menu opens, so OnPopup is invoked by
                ' reflection on the ContextMenu type. Edit and Delete then follow whether an item
                ' is selected.
                Dim Popup As Reflection.MethodInfo = GetType(Menu).Assembly.GetType("System.Windows.Forms.ContextMenu").GetMethod("OnPopup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Popup.Invoke(Main.cmnuExt, {EventArgs.Empty})
                Assert.False(Main.mnuEdit.Enabled Or Main.mnuDelete.Enabled)
                Main.lstExt.Items(0).Selected = True
                Popup.Invoke(Main.cmnuExt, {EventArgs.Empty})
                Assert.True(Main.mnuEdit.Enabled And Main.mnuDelete.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        Run(Sub()
                Dim Main As FrmMain = Start(Press("OK"))
                Main.MenuItem5.PerformClick()
                ' Either a disposed or a hidden main window counts as ended.
                Assert.True(Main.IsDisposed Or Not Main.Visible)
            End Sub)
    End Sub
End Class
