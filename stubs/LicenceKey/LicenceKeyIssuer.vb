' Stand-in for the store's licence key issuance and the vendor's key scheme, which are not here: a licence
' key (serial number) is bought from the store for a user ID and checked with that scheme. This stand-in
' refuses every key.
Public Module LicenceKeyIssuer

    Public Function IsValidKey(ByVal userId As String, ByVal licenceKey As String) As Boolean
        Return False
    End Function

End Module
