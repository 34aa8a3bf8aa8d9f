' Stand-in for the outside licence library Key (class Key.Register), written for running Trader here.
' The licence stays in force: Activate never succeeds and no code made here passes it,
' so the program runs unregistered, within its trial limits.
Public Class Register

    Public Shared Function Activate(ByVal PKey As String, ByVal SKey As String, ByVal Activation As String) As Boolean
        Return False
    End Function

    ' The code the customer reads out to the vendor: a digest of the serial key.
    Public Shared Function GetAuthenticationCode(ByVal SKey As String) As String
        Dim sha As New System.Security.Cryptography.SHA1Managed
        Dim h As Byte() = sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(SKey))
        Return BitConverter.ToString(h, 0, 6).Replace("-", "")
    End Function

    ' Activation codes come only from the vendor; none is made here.
    Public Shared Function GetActivationCode(ByVal PKey As String, ByVal SKey As String, ByVal AuthCode As String, ByVal Secret As String) As String
        Return ""
    End Function

End Class
