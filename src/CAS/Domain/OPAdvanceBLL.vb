Namespace CAS.Domain

    Public Class OPAdvanceBLL

        ''' <summary>The OP counters of a hospital: Cn_Code, Cnc_Desc.</summary>
        Public Function GetCounter(ByVal hoCode As String) As DataTable
            Return GetTable("SELECT cn_code AS ""Cn_Code"", cnc_desc AS ""Cnc_Desc"" FROM op_counter WHERE mh_code = @p0 ORDER BY cnc_desc", hoCode)
        End Function

    End Class

End Namespace
