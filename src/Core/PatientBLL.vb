Namespace Cylaza.Sysatro.CAS.Core
    Public Class PatientBLL

        ' Patient numbers are stored upper case with no spaces, as "PT001".
        Public Function PatientNumberConvert(ByVal text As String) As String
            Return text.Trim().ToUpperInvariant()
        End Function

    End Class
End Namespace
