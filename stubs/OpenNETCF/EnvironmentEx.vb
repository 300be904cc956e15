' Stand-in for OpenNETCF.EnvironmentEx: the device owner's name is the user's name here.
Public NotInheritable Class EnvironmentEx
    Public Shared ReadOnly Property UserName() As String
        Get
            Return Environment.UserName
        End Get
    End Property
End Class
