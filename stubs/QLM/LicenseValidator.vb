' Stand-in for QLM's licence validator (a licence server check). It always refuses: no key is ever valid.
Namespace Global.QLM

    Public Class LicenseValidator
        ''' <summary>Feature bits of the validated licence: none, as no licence is ever valid.</summary>
        Public ReadOnly Property Features As Integer = 0

        ''' <summary>Forgets stored keys; the stand-in keeps none.</summary>
        Public Sub DeleteKeys()
        End Sub

        ''' <summary>Checks a key (a stored one or a new one); always False.</summary>
        Public Function ValidateLicense(key As String, ByRef message As String) As Boolean
            message = "The licence could not be validated: no licence server is available."
            Return False
        End Function
    End Class

End Namespace
