Namespace CAS.Domain

    Public Class SettingsBLL

        ''' <summary>Patient types: Pt_Code, Ptc_Desc. An empty argument filters nothing.</summary>
        Public Function Getpatienttype(ByVal ptCode As String, ByVal ptcDesc As String) As DataTable
            Return GetTable("SELECT pt_code AS ""Pt_Code"", ptc_desc AS ""Ptc_Desc"" FROM patient_type WHERE (@p0 = '' OR pt_code = @p0) AND (@p1 = '' OR ptc_desc = @p1) ORDER BY ptc_desc", ptCode, ptcDesc)
        End Function

        ''' <summary>The installation's settings row; all False where there is none.</summary>
        Public Function GetHospitalSettings() As CAS.Core.HospitalSettingsDTO
            Dim settings As New CAS.Core.HospitalSettingsDTO
            settings.CentralHospital = CBool(If(GetValue("SELECT central_hospital FROM hospital_settings LIMIT 1"), False))
            Return settings
        End Function

    End Class

End Namespace
