Imports Win32 = Microsoft.Win32

''' <summary>
''' Covers the remaining main-menu commands and the shared helpers in Functions.
''' </summary>
Public Class MoreTests
    Public Sub New()
        Fresh()
    End Sub

    <Fact>
    Public Sub CreateIsRefusedWhileUnregistered()
        Run(Sub()
                ' The second OK answers the refusal of create in trial mode. The list and the
                ' class root keep exactly the seeded keys.
                Dim Main As FrmMain = Start(Press("OK"), Press("OK"))
                Main.MenuItem7.PerformClick()
                Assert.Equal({".jpg", ".txt", ".xyz"}, Names(Main))
            End Sub)
        Assert.Equal("Sorry, This function is not available in trial mode", Shown(1))
        Assert.Equal({".jpg", ".txt", ".xyz", "jpgfile", "txtfile"}, Win32.Registry.ClassesRoot.GetSubKeyNames().OrderBy(Function(N) N))
    End Sub

    <Fact>
    Public Sub SearchOpensTheFirstPartialMatchIgnoringCase()
        Dim Opened As String = ""
        Run(Sub()
                Dim Main As FrmMain = Start(Press("OK"))
                ' Search reads its text from FrmInput. "XT" matches .txt by part of the name and
                ' regardless of case, and the match opens in the editor, which MenuItem1 closes.
                Reply(Type("XT"), Sub(F)
                                      Opened = CType(F, FrmEdit).lblExt.Text
                                      CType(F, FrmEdit).MenuItem1.PerformClick()
                                  End Sub)
                ' .jpg is selected first to show that the search leaves only the match selected.
                Pick(Main, ".jpg")
                Main.MenuItem8.PerformClick()
                Assert.Equal({".txt"}, Main.lstExt.SelectedItems.Cast(Of ListViewItem)().Select(Function(I) I.Text))
                ' Queues the next three searches: "zip" finds nothing and shows "Extension not
                ' found.", an empty text shows no box, and cancelling FrmInput with MenuItem1
                ' shows none either.
                Reply(Type("zip"), Press("OK"), Type(""), Sub(F) CType(F, FrmInput).MenuItem1.PerformClick())
                Main.MenuItem8.PerformClick()
                Main.MenuItem8.PerformClick()
                Main.MenuItem8.PerformClick()
            End Sub)
        Assert.Equal(".txt", Opened)
        Assert.Equal({"Extension not found."}, Shown.Skip(1))
    End Sub

    <Fact>
    Public Sub WrongRegistrationKeyIsRefusedAndPurchaseOpensAbout()
        Dim Seen As New List(Of Object)
        Run(Sub()
                Dim Main As FrmMain = Start(Press("OK"))
                ' FrmReg opens with the registration panel hidden and the owner label filled from
                ' EnvironmentEx.UserName, which gives the current user's name here.
                Reply(Sub(F)
                          Dim R As FrmReg = CType(F, FrmReg)
                          Seen.AddRange({R.lblOwner.Text, R.pnlReg.Visible})
                          ' A 14-digit key that doesn't match is refused with a message, and no
                          ' Ready value is written under Soft Ready.
                          R.txtReg.Text = "12345678901234"
                          R.btnReg.PerformClick()
                      End Sub, Press("OK"),
                      Sub(F)
                          CType(F, FrmReg).mnuAbout.PerformClick()
                          CType(F, FrmReg).mnuClose.PerformClick()
                      End Sub,
                      Sub(F)
                          Seen.Add(F.GetType())
                          CType(F, FrmAbout).mnuClose.PerformClick()
                      End Sub)
                Main.MenuItem2.PerformClick()
                Main.MenuItem2.PerformClick()
            End Sub)
        Assert.Equal({Environment.UserName, False, GetType(FrmAbout)}, Seen)
        Assert.Equal({"Invaild registration key.!"}, Shown.Skip(1))
        Assert.Null(Value(Win32.Registry.LocalMachine, "SOFTWARE\Microsoft\Soft Ready", "Ready"))
    End Sub

    <Fact>
    Public Sub AboutOpensAndCloses()
        Dim Opened As Form = Nothing
        Run(Sub()
                Dim Main As FrmMain = Start(Press("OK"), Sub(F)
                                                             Opened = F
                                                             CType(F, FrmAbout).mnuClose.PerformClick()
                                                         End Sub)
                ' About is shown modally, so the queued action closes it with mnuClose and the
                ' test then checks that it is hidden.
                Main.MenuItem3.PerformClick()
            End Sub)
        Assert.IsType(Of FrmAbout)(Opened)
        Assert.False(Opened.Visible)
    End Sub

    <Fact>
    Public Sub InListMatchesAnyCase()
        Run(Sub()
                Dim Main As FrmMain = Start(Press("OK"))
                ' InList ignores case but needs the leading dot.
                Assert.True(Main.InList(".txt"))
                Assert.True(Main.InList(".TXT"))
                Assert.False(Main.InList("txt"))
            End Sub)
    End Sub

    <Theory>
    <InlineData(".JPG", 1)>
    <InlineData(".avi", 2)>
    <InlineData(".mp3", 3)>
    <InlineData(".pdf", 4)>
    <InlineData(".exe", 5)>
    Public Sub GetIconGroupsByExtension(ByVal Ext As String, ByVal Index As Integer)
        ' Case does not matter: .JPG is expected to give 1, the same as any other case of that
        ' extension.
        Assert.Equal(Index, Functions.GetIcon(Ext))
    End Sub

    <Theory>
    <InlineData("\Windows\", "Windows")>
    <InlineData("\/usr", "usr")>
    <InlineData("\tmp\x/a.txt", "a.txt")>
    Public Sub GetNameTakesTheNameAfterEitherSeparator(ByVal Path As String, ByVal Name As String)
        ' Returns the text after the last \ or /, after a trailing separator is dropped, so
        ' "\Windows\" yields "Windows" and "\tmp\x/a.txt" yields "a.txt".
        Assert.Equal(Name, Functions.GetName(Path))
    End Sub
End Class
