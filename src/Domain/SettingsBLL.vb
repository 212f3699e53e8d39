Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain

    Public Class SettingsBLL

        ''' <summary>
        ''' The hospital's settings, read from the appSettings of web.config.
        ''' </summary>
        Public Function GetHospitalSettings() As HospitalSettingsDto
            Return New HospitalSettingsDto With {.WebImagePath = ConfigurationManager.AppSettings("WebImagePath")}
        End Function
    End Class
End Namespace
