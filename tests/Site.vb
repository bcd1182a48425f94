Imports Npgsql

''' <summary>
''' Reaches the running site as a browser does, and the site's database to set up and read back
''' rows. Each test resets the tables and inserts its own rows.
''' </summary>
Public Module Site

    Public Const PageUrl As String = "http://127.0.0.1:8080/BloodBank/BloodBankParameterSetting.aspx"
    ' The HoCode setting of src/web.config: the hospital whose parameters the screen edits.
    Public Const HoCode As String = "H001"
    Public ReadOnly LogFile As String = IO.Path.GetFullPath(IO.Path.Combine(AppContext.BaseDirectory, "../../../../src/App_Data/ErrorLog.txt"))
    Private Const Connection As String = "Host=127.0.0.1;Database=bloodbank;Username=bloodbank;Password=bloodbank"

    Public Function Sql(ByVal text As String, ByVal ParamArray values As Object()) As DataTable
        Dim table As New DataTable
        Using db As New NpgsqlConnection(Connection)
            db.Open()
            Using cmd As New NpgsqlCommand(text, db)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, values(i))
                Next
                Using reader As NpgsqlDataReader = cmd.ExecuteReader()
                    table.Load(reader)
                End Using
            End Using
        End Using
        Return table
    End Function

    ''' <summary>
    ''' Empties every table, then inserts three hospitals, two outlets of HoCode whose codes run
    ''' against their descriptions, two OP counters, two patient types, two bleeding types and the
    ''' settings row.
    ''' </summary>
    Public Sub ResetData(ByVal central As Boolean)
        Sql("TRUNCATE hospital, outlet, op_counter, patient_type, bleeding_type, hospital_settings, bb_parameter, bb_hospital_outlet")
        Sql("INSERT INTO hospital VALUES ('H001', 'Central Hospital'), ('H002', 'North Clinic'), ('H003', 'South Clinic')")
        Sql("INSERT INTO outlet VALUES ('OU1', 'Zeta Counter', 'H001'), ('OU2', 'Alpha Counter', 'H001')")
        Sql("INSERT INTO op_counter VALUES ('CN1', 'OP One', 'H001'), ('CN2', 'OP Two', 'H001')")
        Sql("INSERT INTO patient_type VALUES ('PT1', 'General'), ('PT2', 'Insurance')")
        Sql("INSERT INTO bleeding_type VALUES ('BT1', 'Whole Blood'), ('BT2', 'Apheresis')")
        Sql("INSERT INTO hospital_settings VALUES (1, @p0)", central)
    End Sub

    ''' <summary>The name and value of each field that a browser would post from html.</summary>
    Public Function FormFields(ByVal html As String) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(html, "<input\b[^>]*>")
            Dim attrs As Dictionary(Of String, String) = Attributes(tag.Value)
            Dim type As String = If(attrs.ContainsKey("type"), attrs("type"), "text")
            If Not attrs.ContainsKey("name") OrElse type = "button" OrElse type = "submit" Then Continue For
            If type = "checkbox" AndAlso Not attrs.ContainsKey("checked") Then Continue For
            fields(attrs("name")) = If(attrs.ContainsKey("value"), attrs("value"), If(type = "checkbox", "on", ""))
        Next
        For Each list As Match In Regex.Matches(html, "<select\b[^>]*\bname=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim options As MatchCollection = Regex.Matches(list.Groups(2).Value, "<option\b[^>]*>")
            Dim chosen = options.Cast(Of Match)().FirstOrDefault(Function(o) o.Value.Contains("selected=""selected"""))
            If chosen Is Nothing AndAlso options.Count > 0 Then chosen = options(0)
            If chosen IsNot Nothing Then fields(list.Groups(1).Value) = Attributes(chosen.Value)("value")
        Next
        Return fields
    End Function

    ''' <summary>The option values of a list, in the order shown.</summary>
    Public Function Options(ByVal html As String, ByVal name As String) As String()
        Dim list As Match = Regex.Match(html, "<select\b[^>]*\bname=""" & name & """[^>]*>(.*?)</select>", RegexOptions.Singleline)
        Return Regex.Matches(list.Groups(1).Value, "<option\b[^>]*>").Cast(Of Match)().Select(Function(o) Attributes(o.Value)("value")).ToArray()
    End Function

    ''' <summary>The counters table's rows: hospital, counter, and whether the row is checked.</summary>
    Public Function CounterRows(ByVal html As String) As String()
        Dim fields As Dictionary(Of String, String) = FormFields(html)
        Return fields.Keys.Where(Function(k) k.EndsWith("$hidHospital")).Select(Function(k)
                Dim prefix As String = k.Substring(0, k.Length - "hidHospital".Length)
                Return fields(k) & " " & fields(prefix & "hidCounter") & " " & fields.ContainsKey(prefix & "chkDMaking")
            End Function).ToArray()
    End Function

    Private Function Attributes(ByVal tag As String) As Dictionary(Of String, String)
        Return Regex.Matches(tag, "([\w-]+)=""([^""]*)""").Cast(Of Match)().
            ToDictionary(Function(m) m.Groups(1).Value, Function(m) Net.WebUtility.HtmlDecode(m.Groups(2).Value))
    End Function

End Module

''' <summary>One browser session on the page: it keeps the cookies and the last form it was shown.</summary>
Public Class Browser
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New Net.CookieContainer})
    Public Property Html As String

    Public Function Open() As String
        Html = client.GetAsync(PageUrl).Result.EnsureSuccessStatusCode().Content.ReadAsStringAsync().Result
        Return Html
    End Function

    ''' <summary>Posts the last form back with the changes given, as name and value pairs; a value of Nothing leaves the field out.</summary>
    Public Function Post(ByVal ParamArray changes As String()) As String
        Dim fields As Dictionary(Of String, String) = FormFields(Html)
        For i As Integer = 0 To changes.Length - 1 Step 2
            If changes(i + 1) Is Nothing Then fields.Remove(changes(i)) Else fields(changes(i)) = changes(i + 1)
        Next
        Html = client.PostAsync(PageUrl, New FormUrlEncodedContent(fields)).Result.EnsureSuccessStatusCode().Content.ReadAsStringAsync().Result
        Return Html
    End Function

    Public Function Value(ByVal name As String) As String
        Return FormFields(Html)(name)
    End Function
End Class
