Imports Win32 = Microsoft.Win32

''' <summary>
''' Each test drives the editor from the main window's list, then checks the controls it fills and
''' the class keys it writes. The modal dialogs take their answers from the Reply queue in the order
''' they open.
''' </summary>
Public Class EditTests
    ''' <summary>
    ''' The constructor runs before every test, so Fresh reseeds the registry and clears Shown and
    ''' the answer queue each time.
    ''' </summary>
    Public Sub New()
        Fresh()
    End Sub

    ''' <summary>
    ''' Reads the command default value under the class key named here, or Nothing when that key is
    ''' missing; for txtfile the seed is the quoted "\Windows\txtfile.exe" followed by "%1".
    ''' </summary>
    Private Shared Function Prog(ByVal ClassName As String) As Object
        Return Value(Win32.Registry.ClassesRoot, ClassName & "\Shell\Open\Command")
    End Function

    Private Shared Function Icon(ByVal ClassName As String) As Object
        Return Value(Win32.Registry.ClassesRoot, ClassName & "\DefaultIcon")
    End Function

    <Fact>
    Public Sub EditShowsBothValuesAndSaveAllWritesThem()
        ' Seen records values in order, so each position in the expected array pairs with one step
        ' below: three texts, three after help opens, one after it closes, two after the icon
        ' panel opens and two after it closes.
        Dim Seen As New List(Of Object)
        Run(Sub()
                ' The single OK answers the trial-count message. The Reply below queues the
                ' editor's script, then OK for the "Changes saved" box that MenuItem2 brings up.
                Dim Main As FrmMain = Start(Press("OK"))
                Pick(Main, ".txt")
                Reply(Sub(F)
                          Dim E As FrmEdit = CType(F, FrmEdit)
                          Seen.AddRange({E.lblExt.Text, E.txtProg.Text, E.txtIcon.Text})
                          E.btnEdit.PerformClick()
                          E.btnHelp.PerformClick()
                          ' With btnHelp clicked after btnEdit, the edit and help panels are
                          ' expected to be visible together, and the help text must mention the %1
                          ' placeholder.
                          Seen.AddRange({E.pnlEdit.Visible, E.pnlHelp.Visible, E.lblHelp.Text.Contains("%1")})
                          E.btnClose.PerformClick()
                          Seen.Add(E.pnlHelp.Visible)
                          E.txtProg.Text = """\Windows\new.exe"" ""%1"""
                          ' Enter is delivered through the protected OnKeyPress by reflection, the
                          ' way a key press in the text box would arrive; the new command text
                          ' still has to reach the save.
                          Key(E.txtProg, Chr(13))
                          E.btnIcon.PerformClick()
                          Seen.AddRange({E.pnlEdit.Visible, E.pnlIcon.Visible})
                          E.txtIcon.Text = "\Windows\new.exe,0"
                          E.Button4.PerformClick()
                          Seen.AddRange({E.pnlIcon.Visible, E.btnEdit.Visible})
                          E.MenuItem2.PerformClick()
                      End Sub, Press("OK"))
                Main.mnuEdit.PerformClick()
            End Sub)
        ' Eleven values: three start texts, then True, True, True, then False, then False, True,
        ' then False, True.
        Assert.Equal({".txt", """\Windows\txtfile.exe"" ""%1""", "\Windows\txtfile.exe,0", True, True, True, False, False, True, False, True}, Seen)
        Assert.Equal({"You are running in trial mode now, You can run the program for 6 more times only.", "Changes saved"}, Shown)
        ' The save writes both values under txtfile, the class that .txt names.
        Assert.Equal("""\Windows\new.exe"" ""%1""", Prog("txtfile"))
        Assert.Equal("\Windows\new.exe,0", Icon("txtfile"))
    End Sub

    <Fact>
    Public Sub CancelAllDropsEditsAndClosingOtherwiseAsksToSave()
        Run(Sub()
                Dim Main As FrmMain = Start(Press("OK"))
                Pick(Main, ".txt")
                Reply(Sub(F)
                          CType(F, FrmEdit).txtProg.Text = "dropped"
                          ' MenuItem1 closes the editor without saving, so the registry check
                          ' right after still finds the seeded command.
                          CType(F, FrmEdit).MenuItem1.PerformClick()
                      End Sub)
                Main.mnuEdit.PerformClick()
                Assert.Equal("""\Windows\txtfile.exe"" ""%1""", Prog("txtfile"))
                ' Closing the form any other way asks "Do you want to save changes?". Yes saves,
                ' and the OK answers "Changes saved".
                Reply(Sub(F)
                          CType(F, FrmEdit).txtIcon.Text = "kept,0"
                          F.Close()
                      End Sub, Press("Yes"), Press("OK"))
                ' Opens the editor by activating the selected list item instead of through
                ' mnuEdit. The protected OnItemActivate is invoked by reflection, as a tap on the
                ' item would raise it.
                Main.lstExt.GetType().GetMethod("OnItemActivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.lstExt, {EventArgs.Empty})
            End Sub)
        ' Skip(1) drops the trial-count message that every Start shows first.
        Assert.Equal({"Do you want to save changes?", "Changes saved"}, Shown.Skip(1))
        Assert.Equal("kept,0", Icon("txtfile"))
    End Sub

    <Fact>
    Public Sub ExtensionWithoutClassKeyIsNotEditable()
        Dim Seen As New List(Of Boolean)
        Run(Sub()
                ' The second OK is for "This file extension is not editable ..". It shows before
                ' the editor takes its own answer, because .xyz names xyzfile and Fresh never
                ' creates that key.
                Dim Main As FrmMain = Start(Press("OK"), Press("OK"))
                Pick(Main, ".xyz")
                Reply(Sub(F)
                          Dim E As FrmEdit = CType(F, FrmEdit)
                          ' Save, edit and icon buttons are expected to be disabled. Button2,
                          ' which deletes in the delete tests, stays enabled, so such an entry can
                          ' still be removed.
                          Seen.AddRange({E.MenuItem2.Enabled, E.btnEdit.Enabled, E.btnIcon.Enabled, E.Button2.Enabled})
                          E.Close()
                      End Sub)
                Main.mnuEdit.PerformClick()
            End Sub)
        Assert.Equal("This file extension is not editable ..", Shown(1))
        Assert.Equal({False, False, False, True}, Seen)
    End Sub

    <Fact>
    Public Sub BrowseReturnsTheChosenFileAndRefusesAFolder()
        ' A unique folder name keeps runs apart and lets the browse tree find it by its text. The
        ' Finally block deletes it even when the test fails.
        Dim Dir As String = "fee-browse-" & Guid.NewGuid().ToString("N")
        IO.Directory.CreateDirectory("/tmp/" & Dir & "/sub")
        IO.File.WriteAllText("/tmp/" & Dir & "/sub/prog.exe", "")
        IO.File.WriteAllText("/tmp/" & Dir & "/icons.dll", "")
        Dim Seen As New List(Of Object)
        ' Finds a child node by its text; First throws when it is missing, which fails the test.
        Dim Node = Function(Nodes As TreeNodeCollection, Text As String) Nodes.Cast(Of TreeNode)().First(Function(N) N.Text = Text)
        ' Builds the answer for one FrmBrowse dialog. With Folder true it first confirms the sub
        ' folder and expects the dialog to stay visible behind "Select a file first.", then picks
        ' prog.exe inside that folder.
        Dim Browse = Function(Folder As Boolean)
                         Return Sub(F As Form)
                                    Dim B As FrmBrowse = CType(F, FrmBrowse)
                                    Dim Tmp As TreeNode = Node(B.Tree.Nodes, "tmp")
                                    Tmp.Expand()
                                    Dim Mine As TreeNode = Node(Tmp.Nodes, Dir)
                                    Mine.Expand()
                                    If Folder Then
                                        Dim SubNode As TreeNode = Node(Mine.Nodes, "sub")
                                        SubNode.Expand()
                                        B.Tree.SelectedNode = SubNode
                                        B.MenuItem2.PerformClick()
                                        Seen.Add(B.Visible)
                                        B.Tree.SelectedNode = Node(SubNode.Nodes, "prog.exe")
                                    Else
                                        B.Tree.SelectedNode = Node(Mine.Nodes, "icons.dll")
                                    End If
                                    B.MenuItem2.PerformClick()
                                End Sub
                     End Function
        Try
            Run(Sub()
                    Dim Main As FrmMain = Start(Press("OK"))
                    Pick(Main, ".txt")
                    ' Answers run in this order: the editor script, the first browse (folder, then
                    ' prog.exe), OK for "Select a file first.", Yes to the icon question after a
                    ' program is picked, a second browse taking icons.dll, and a third browse
                    ' cancelled with MenuItem1.
                    Reply(Sub(F)
                              Dim E As FrmEdit = CType(F, FrmEdit)
                              E.btnEdit.PerformClick()
                              E.btnOpen.PerformClick()
                              ' Picking the program and answering Yes fills both fields: the
                              ' command is the quoted path plus "%1", and the icon is the same
                              ' path with ",0".
                              Seen.AddRange({E.txtProg.Text, E.txtIcon.Text})
                              E.Button5.PerformClick()
                              E.btnIcon.PerformClick()
                              E.Button7.PerformClick()
                              Seen.Add(E.txtIcon.Text)
                              ' This icon browse is cancelled, so txtIcon keeps icons.dll,0, as
                              ' the last two expected values show.
                              E.Button7.PerformClick()
                              Seen.Add(E.txtIcon.Text)
                              ' MenuItem1 leaves without saving, which is why Prog still reads the
                              ' seeded command afterwards.
                              E.MenuItem1.PerformClick()
                          End Sub, Browse(True), Press("OK"), Press("Yes"), Browse(False),
                          Sub(F) CType(F, FrmBrowse).MenuItem1.PerformClick())
                    Main.mnuEdit.PerformClick()
                End Sub)
        Finally
            IO.Directory.Delete("/tmp/" & Dir, True)
        End Try
        ' Paths come back in the tree's own form: /tmp becomes a leading backslash, and every
        ' separator is a backslash.
        Dim Path As String = "\tmp\" & Dir
        Assert.Equal({True, """" & Path & "\sub\prog.exe"" ""%1""", Path & "\sub\prog.exe,0", Path & "\icons.dll,0", Path & "\icons.dll,0"}, Seen)
        Assert.Equal({"Select a file first.", "Do you want to set the extension's icon to this program's icon?"}, Shown.Skip(1))
        Assert.Equal("""\Windows\txtfile.exe"" ""%1""", Prog("txtfile"))
    End Sub

    <Fact>
    Public Sub DeleteRemovesBothKeysAndTheItemOnlyAfterYes()
        Run(Sub()
                ' Start's answers cover both menu deletes: No for the first "Are you sure?", then
                ' Yes for the second, and OK for its "Extension deleted ." box.
                Dim Main As FrmMain = Start(Press("OK"), Press("No"), Press("Yes"), Press("OK"))
                Pick(Main, ".txt")
                Main.mnuDelete.PerformClick()
                ' After No, the .txt key still names txtfile.
                Assert.Equal("txtfile", Value(Win32.Registry.ClassesRoot, ".txt"))
                Main.mnuDelete.PerformClick()
                Assert.Equal({".jpg", ".xyz"}, Names(Main))
                Pick(Main, ".jpg")
                ' Deleting from the editor with Button2 asks its own question. After Yes, the main
                ' list also loses .jpg, which the editor reaches through Relations.MainList.
                Reply(Sub(F) CType(F, FrmEdit).Button2.PerformClick(), Press("Yes"), Press("OK"))
                Main.mnuEdit.PerformClick()
                Assert.Equal({".xyz"}, Names(Main))
            End Sub)
        Assert.Equal({"Are you sure?", "Are you sure?", "Extension deleted .", "Are you sure you want to delete it?", "Extension deleted ."}, Shown.Skip(1))
        ' Both the extension keys and their class keys are gone. .xyz stays, and no xyzfile key
        ' ever existed.
        Assert.Equal({".xyz"}, Win32.Registry.ClassesRoot.GetSubKeyNames())
    End Sub

    <Fact>
    Public Sub DeleteKeepsAClassKeyThatAnotherExtensionStillNames()
        Run(Sub()
                ' .text names the class in capitals, and .jpe shares jpgfile, so each class key is
                ' still named by an extension that stays.
                Win32.Registry.ClassesRoot.CreateSubKey(".text").SetValue("", "TXTFILE")
                Win32.Registry.ClassesRoot.CreateSubKey(".jpe").SetValue("", "jpgfile")
                Dim Main As FrmMain = Start(Press("OK"), Press("Yes"), Press("OK"))
                Pick(Main, ".txt")
                Main.mnuDelete.PerformClick()
                Pick(Main, ".jpg")
                Reply(Sub(F) CType(F, FrmEdit).Button2.PerformClick(), Press("Yes"), Press("OK"))
                Main.mnuEdit.PerformClick()
            End Sub)
        ' Deleting .txt and .jpg removes only their extension keys. txtfile and jpgfile survive,
        ' txtfile even though its remaining reference differs in case.
        Assert.Equal({".jpe", ".text", ".xyz", "jpgfile", "txtfile"}, Win32.Registry.ClassesRoot.GetSubKeyNames().OrderBy(Function(N) N))
    End Sub
End Class
