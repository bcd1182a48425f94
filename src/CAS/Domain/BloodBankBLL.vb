Imports Npgsql

Namespace CAS.Domain

    Public Class BloodBankBLL

        ' The columns of bb_parameter, one row per hospital, named as the DTO's members.
        Private Shared ReadOnly ParameterFields As String() = {
            "SBPLowerLimit", "SBPUpperLimit", "DBPLowerLimit", "DBPUpperLimit", "PositveExpiryDays",
            "NegativeExpiryDays", "Temprature", "HaemoLower", "HaemoUpper", "MaleWeigthAbove55",
            "MaleWeigthBetwee45and55", "FemaleWeigthAbove45", "MinAge", "MaxAge", "MinWeight",
            "DefaultBledType", "ComponentIssueAsService", "DetailedTranfuseEnable", "ShowOnluMarkedTechi",
            "MultiTransEnable", "Infectionstypes", "BagGenerationType", "Opcncode", "Ptcode", "Otpindonorreg"}

        ' The lists that the screen sends as the string "Null" when --Select-- is chosen.
        Private Shared ReadOnly NullableCodes As String() = {"Opcncode", "Ptcode", "Otpindonorreg"}

        ''' <summary>
        ''' The stored parameters of a hospital, zero and blank where none are stored, with the
        ''' outlet mapped to it as DefaultBBCounter.
        ''' </summary>
        Public Function GetBloodBankParaMeterSettings(ByVal hoCode As String) As CAS.Core.BloodBankParamSetingDTO
            Dim dto As New CAS.Core.BloodBankParamSetingDTO
            Dim table As DataTable = GetTable("SELECT * FROM bb_parameter WHERE ho_code = @p0", hoCode)
            If table.Rows.Count > 0 Then
                For Each name As String In ParameterFields
                    Dim value As Object = table.Rows(0)(name)
                    CallByName(dto, name, CallType.Let, If(IsDBNull(value), Nothing, value))
                Next
            End If
            dto.DefaultBBCounter = DefaultOutLet(hoCode)
            Return dto
        End Function

        ''' <summary>
        ''' Stores every parameter of the DTO for hoCode in one transaction. A central hospital's
        ''' mappings become exactly dto.HsptlOutlts; any other hospital's own mapping becomes
        ''' dto.DefaultBBCounter.
        ''' </summary>
        Public Function SaveParameter(ByVal dto As CAS.Core.BloodBankParamSetingDTO, ByVal hoCode As String) As Boolean
            Dim values As New List(Of Object) From {hoCode}
            For Each name As String In ParameterFields
                Dim value As Object = CallByName(dto, name, CallType.Get)
                If NullableCodes.Contains(name) AndAlso value = "Null" Then value = Nothing
                values.Add(value)
            Next
            Dim columns As String = String.Join(", ", ParameterFields)
            Dim sql As String = "INSERT INTO bb_parameter (ho_code, " & columns & ") VALUES (" &
                String.Join(", ", Enumerable.Range(0, values.Count).Select(Function(i) "@p" & i)) &
                ") ON CONFLICT (ho_code) DO UPDATE SET (" & columns & ") = (" &
                String.Join(", ", ParameterFields.Select(Function(name) "EXCLUDED." & name)) & ")"
            Using connection As NpgsqlConnection = Connect(), transaction As NpgsqlTransaction = connection.BeginTransaction()
                Command(connection, sql, values.ToArray()).ExecuteNonQuery()
                Dim mappings As List(Of CAS.Core.HsptlOutltDto) = dto.HsptlOutlts
                If mappings Is Nothing Then
                    Command(connection, "DELETE FROM bb_hospital_outlet WHERE mh_code = @p0", {hoCode}).ExecuteNonQuery()
                    mappings = New List(Of CAS.Core.HsptlOutltDto)
                    If dto.DefaultBBCounter IsNot Nothing Then mappings.Add(New CAS.Core.HsptlOutltDto With {.MHCODE = hoCode, .OUCODE = dto.DefaultBBCounter})
                Else
                    Command(connection, "DELETE FROM bb_hospital_outlet", {}).ExecuteNonQuery()
                End If
                For Each mapping As CAS.Core.HsptlOutltDto In mappings
                    Command(connection, "INSERT INTO bb_hospital_outlet (mh_code, ou_code) VALUES (@p0, @p1)", {mapping.MHCODE, mapping.OUCODE}).ExecuteNonQuery()
                Next
                transaction.Commit()
            End Using
            Return True
        End Function

        ''' <summary>Every hospital: MH_CODE, MHC_DESC.</summary>
        Public Function GetHospitals() As DataTable
            Return GetTable("SELECT mh_code AS ""MH_CODE"", mhc_desc AS ""MHC_DESC"" FROM hospital ORDER BY mhc_desc")
        End Function

        ''' <summary>The outlets of hoCode: OU_CODE, OUC_DESC. An empty ouCode means all of them.</summary>
        Public Function GetAllOutLets(ByVal ouCode As String, ByVal hoCode As String) As DataTable
            Return GetTable("SELECT ou_code AS ""OU_CODE"", ouc_desc AS ""OUC_DESC"" FROM outlet WHERE mh_code = @p1 AND (@p0 = '' OR ou_code = @p0)", ouCode, hoCode)
        End Function

        ''' <summary>The outlet mapped to a hospital, Nothing where none is.</summary>
        Public Function DefaultOutLet(ByVal mhCode As String) As Object
            Return GetValue("SELECT ou_code FROM bb_hospital_outlet WHERE mh_code = @p0", mhCode)
        End Function

        ''' <summary>
        ''' The stored hospital-to-outlet mappings: MH_CODE, MHC_DESC, OU_CODE, BCC_DESC, Checked.
        ''' An empty mhCode means every hospital.
        ''' </summary>
        Public Function GetHospitalBillcounterMappingInfo(ByVal mhCode As String) As DataTable
            Return GetTable("SELECT m.mh_code AS ""MH_CODE"", h.mhc_desc AS ""MHC_DESC"", m.ou_code AS ""OU_CODE"", o.ouc_desc AS ""BCC_DESC"", TRUE AS ""Checked"" " &
                "FROM bb_hospital_outlet m LEFT JOIN hospital h ON h.mh_code = m.mh_code LEFT JOIN outlet o ON o.ou_code = m.ou_code " &
                "WHERE @p0 = '' OR m.mh_code = @p0 ORDER BY h.mhc_desc", mhCode)
        End Function

        ''' <summary>Bleeding types: TypeCode, TypeName. An empty argument filters nothing.</summary>
        Public Function GetBleedingTypes(ByVal typeCode As String, ByVal typeName As String) As DataTable
            Return GetTable("SELECT type_code AS ""TypeCode"", type_name AS ""TypeName"" FROM bleeding_type WHERE (@p0 = '' OR type_code = @p0) AND (@p1 = '' OR type_name = @p1) ORDER BY type_name", typeCode, typeName)
        End Function

    End Class

End Namespace
