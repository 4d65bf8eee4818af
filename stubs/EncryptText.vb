' Stand-in for Aleph.Common.EncryptText, from a library that no registry serves. It decodes
' nothing: DecryptText hands its argument back unchanged.
Namespace Global.Aleph.Common
    Public Class EncryptText
        Public Shared Function DecryptText(ByVal text As String) As String
            Return text
        End Function
    End Class
End Namespace
