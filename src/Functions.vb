''' <summary>
''' Helpers for file names, the owner name, the registration key, registry lookups and icon choice.
''' GetOwner feeds LoadExtension, which turns the owner name into the expected key. IsReady compares
''' that key with the value FrmReg stores. IsShared scans the classes root for extension keys, and
''' GetIcon maps an extension to a category number.
''' </summary>
Module Functions
    Public Function GetName(ByVal Path As String) As String
        Dim T As String = Path
        'GetFileName
        If Right(T, 1) = "\" Then
            T = Left(T, T.Length - 1)
        End If
        ' Takes the text after the last back or forward slash. For example, "\A\b.txt\" loses its
        ' trailing slash to become "\A\b.txt" (8 characters), whose last "\" is at 3, so Right
        ' keeps 5 characters: "b.txt". With no slash it returns the whole text.
        T = Right(T, T.Length - Math.Max(InStrRev(T, "\"), InStrRev(T, "/")))
        Return T
    End Function
    Public Function GetOwner() As String
        Try
            Dim NameReg As String = OpenNETCF.EnvironmentEx.UserName
            ' Empty names and failures both give "None", so callers always get non-empty text.
            If NameReg = "" Then NameReg = "None"
            Return NameReg
        Catch ex As Exception
            Return "None"
        End Try
    End Function
    Public Function LoadExtension() As String
        Try
            Dim Ext As String
            Dim AutoOut As String
            Ext = GetOwner()
            Dim i As Integer
            ' Uses every second character, index 0, 2 and so on. For "Bob": 'B' is 66, giving 133,
            ' and 'b' is 98, giving 197, which makes "133197".
            For i = 0 To Ext.Length - 1 Step 2
                AutoOut += CStr(Asc(Ext(i)) * 2 + 1)
            Next
            If AutoOut.Length > 11 Then AutoOut = Left(AutoOut, 11)
            ' Wraps the text in its last and first characters, so "133197" becomes "71331971". The
            ' cap above keeps the key at 13 characters or fewer.
            AutoOut = Right(AutoOut, 1) + AutoOut + Left(AutoOut, 1)
            Return AutoOut
        Catch
            Return "00966563110973"
        End Try
    End Function

    Public Function IsReady() As Boolean
        Dim Res As String
        Dim Reg As OpenNETCF.Win32.RegistryKey
        Reg = OpenNETCF.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Soft Ready\", False)
        Try
            ' Any failure here, such as a key that could not be opened, falls to the Catch and
            ' returns False.
            Res = CStr(Reg.GetValue("Ready", ""))
            Reg.Close()
            If Res = LoadExtension() Then Return True Else Return False
        Catch
            Res = ""
            Return False
        End Try
    End Function

    ''' <summary>True when an extension key other than Ext also names ClassName as its class key.</summary>
    Public Function IsShared(ByVal ClassName As String, ByVal Ext As String) As Boolean
        For Each Name As String In OpenNETCF.Win32.Registry.ClassesRoot.GetSubKeyNames()
            ' Only names that start with "." are checked, and the Ext key itself is skipped,
            ' case-insensitively.
            If Strings.Left(Name, 1) = "." And LCase(Name) <> LCase(Ext) Then
                Dim Reg As OpenNETCF.Win32.RegistryKey = OpenNETCF.Win32.Registry.ClassesRoot.OpenSubKey(Name, False)
                ' The default value of an extension key holds its class name. A missing default
                ' value reads as "", which matches no non-empty class name.
                Dim Target As String = CStr(Reg.GetValue("", ""))
                Reg.Close()
                If LCase(Target) = LCase(ClassName) Then Return True
            End If
        Next
        Return False
    End Function

    Public Function GetIcon(ByVal Ext As String) As Integer
        ' Matching is case-insensitive, so ".JPG" gives 1. Unlisted or empty extensions give 5.
        Select Case Ext.ToLower
            Case ".jpg", ".jpeg", ".bmp", ".psd", ".gif", ".tif", ".png", ".2bp", ".thm"
                Return 1
            Case ".wmv", ".asx", ".avi", ".rm", ".ram", ".3gp", ".mp4", ".mov", ".mp2", ".asf", ".wm", ".mpg", ".mpeg", ".fla", ".swf"
                Return 2
            Case ".wma", ".mp3", ".wav", ".mid", ".midi", ".snd", ".au", ".aif", ".amr"
                Return 3
            Case ".doc", ".pdf", ".txt", ".rtf"
                Return 4
            Case Else
                Return 5
        End Select
    End Function

End Module
