' Stand-in for OpenNETCF.Win32.Registry and RegistryKey: hands the work on to Microsoft.Win32,
' which Mono keeps as files in the folder that MONO_REGISTRY_PATH names.
Namespace Win32

    Public NotInheritable Class Registry
        Public Shared ReadOnly LocalMachine As New RegistryKey(Microsoft.Win32.Registry.LocalMachine)
        Public Shared ReadOnly ClassesRoot As New RegistryKey(Microsoft.Win32.Registry.ClassesRoot)
    End Class

    Public Class RegistryKey
        Private ReadOnly Key As Microsoft.Win32.RegistryKey

        Friend Sub New(ByVal Key As Microsoft.Win32.RegistryKey)
            Me.Key = Key
        End Sub

        ''' <summary>Nothing when the key is missing. A trailing "\" names the same key, as in the
        ''' device's registry; Mono would keep it apart from the key without one.</summary>
        Public Function OpenSubKey(ByVal Name As String, ByVal Writable As Boolean) As RegistryKey
            Dim SubKey As Microsoft.Win32.RegistryKey = Key.OpenSubKey(Name.TrimEnd("\"c), Writable)
            If SubKey Is Nothing Then Return Nothing
            Return New RegistryKey(SubKey)
        End Function

        Public Function CreateSubKey(ByVal Name As String) As RegistryKey
            Return New RegistryKey(Key.CreateSubKey(Name.TrimEnd("\"c)))
        End Function

        Public Function CreateSubKey(ByVal Name As String, ByVal Writable As Boolean) As RegistryKey
            Return New RegistryKey(Key.CreateSubKey(Name.TrimEnd("\"c), Writable))
        End Function

        Public Function GetValue(ByVal Name As String) As Object
            Return Key.GetValue(Name)
        End Function

        Public Function GetValue(ByVal Name As String, ByVal DefaultValue As Object) As Object
            Return Key.GetValue(Name, DefaultValue)
        End Function

        Public Sub SetValue(ByVal Name As String, ByVal Value As Object)
            Key.SetValue(Name, Value)
        End Sub

        Public Function GetSubKeyNames() As String()
            Return Key.GetSubKeyNames()
        End Function

        Public Sub DeleteSubKeyTree(ByVal Name As String)
            Key.DeleteSubKeyTree(Name)
        End Sub

        Public Sub Close()
            Key.Close()
        End Sub
    End Class

End Namespace
