' Stand-in for the licence kit AECLicense2 (its licence class), which can't be had here.
' It stands in for a licence server and always refuses: nothing it protects can be read back,
' and it finds no network adapter.
Namespace AECLicense2
    Public Class WebLicense
        ' Protection is the licence kit's: here the text is not kept at all.
        Public Function ProtectedString(ByVal text As String) As String
            Return ""
        End Function

        ' Nothing unprotects here, so every key reads as empty, which the callers take as no key.
        Public Function UnProtectedString(ByVal text As String) As String
            Return ""
        End Function

        ' No adapter is found: both texts stay empty and the result is negative.
        Public Function Get_Nic(ByRef adapterName As String, ByRef address As String) As Integer
            adapterName = ""
            address = ""
            Return -1
        End Function
    End Class
End Namespace
