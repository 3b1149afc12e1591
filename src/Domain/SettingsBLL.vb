Namespace Cylaza.Mediware.CAS.Domain

    Public Class SettingsBLL

        ' The page asks for the hospital's settings and reads none of them.
        Public Function GetHospitalSettings() As HospitalSettingsDto
            Return New HospitalSettingsDto
        End Function
    End Class

    Public Class HospitalSettingsDto
    End Class

End Namespace
