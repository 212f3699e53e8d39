Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' The hospital's settings that the pages read.
    ''' </summary>
    Public Class HospitalSettingsDto
        ''' <summary>Web path under which PatientPhoto/ holds the patients' photos.</summary>
        Public Property WebImagePath As String
    End Class
End Namespace
