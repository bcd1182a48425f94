<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The screen's jobs and the rules they rest on, through the running site.</summary>
Public Class PageTests

    ' Passes the four range checks, with the Save button as the field that posts back.
    Private Shared ReadOnly ValidSave As String() = {
        "txtSbpLowerLimit", "80", "txtSbpUpperlimit", "120", "txtDbpLowerLimit", "60", "txtDbpUpperLimit", "90",
        "txtHemoLower", "12.5", "txtHaemoupper", "17", "txtMinAge", "18", "txtMaxAge", "60", "btSave", "Save [Alt+S]"}

    ''' <summary>
    ''' Later pairs win because Browser.Post applies the changes in order to one dictionary, so
    ''' Saving("txtMinAge", "50", "txtMaxAge", "50") overrides the valid 18 and 60 in ValidSave.
    ''' </summary>
    Private Shared Function Saving(ByVal ParamArray changes As String()) As String()
        Return ValidSave.Concat(changes).ToArray()
    End Function

    <Fact>
    Public Sub OpeningShowsTheListsAndTheStoredParameters()
        ' With central:=False the page is expected to show divNoMH with one counter list, and no
        ' divHaveMH mapping table.
        ResetData(central:=False)
        Sql("INSERT INTO bb_parameter (ho_code, sbpupperlimit, sbplowerlimit, defaultbledtype, baggenerationtype, ptcode) VALUES (@p0, 120, 0, '', 'TYPE2', 'PT2')", HoCode)
        Sql("INSERT INTO bb_hospital_outlet VALUES (@p0, 'OU1')", HoCode)
        Dim page As New Browser
        Dim html As String = page.Open()

        Assert.Matches("<title>\s*Jalvoria Blood Bank :: Parameter Settings", html)
        ' Bleeding types follow their names, so BT2 (Apheresis) comes before BT1 (Whole Blood);
        ' each list starts with its placeholder option.
        Assert.Equal({"0", "BT2", "BT1"}, Options(html, "cmbDefaultBledType"))
        Assert.Equal({"0", "CN1", "CN2"}, Options(html, "ddlOpCounter"))
        Assert.Equal({"0", "PT1", "PT2"}, Options(html, "ddlPatientType"))
        Assert.Equal({"--Select--", "OU2", "OU1"}, Options(html, "DRPnoMhBBCounter"))
        Assert.Equal("120", page.Value("txtSbpUpperlimit"))
        ' The stored 0 shows as an empty box, while 120 shows as stored.
        Assert.Equal("", page.Value("txtSbpLowerLimit"))
        Assert.Equal("PT2", page.Value("ddlPatientType"))
        Assert.Contains("Component&nbsp;Alias&nbsp;Name-Whole&nbsp;Blood&nbsp;Bag&nbsp;Number)", html)
        Assert.Contains("id=""divNoMH""", html)
        Assert.DoesNotContain("id=""divHaveMH""", html)
        ' The outlet row inserted above reaches this list through DefaultBBCounter.
        Assert.Equal("OU1", page.Value("DRPnoMhBBCounter"))
    End Sub

    <Fact>
    Public Sub SavingStoresTheValuesAndTheChosenCounter()
        ResetData(central:=False)
        Dim page As New Browser
        page.Open()
        ' Posting "0" for ddlOpCounter is expected to store NULL in opcncode, while PT1 and TYPE3
        ' are stored as posted.
        Dim html As String = page.Post(Saving("txtTemperature", "4", "ddlOpCounter", "0", "ddlPatientType", "PT1", "cmbBagGenType", "TYPE3", "DRPnoMhBBCounter", "OU2"))

        Assert.Contains("ShowError('Info','Parameter Saved Successfully ');", html)
        Dim row As DataRow = Sql("SELECT * FROM bb_parameter WHERE ho_code = @p0", HoCode).Rows(0)
        Assert.Equal(80D, row("sbplowerlimit"))
        Assert.Equal(12.5D, row("haemolower"))
        Assert.Equal(4D, row("temprature"))
        Assert.Equal("TYPE3", row("baggenerationtype"))
        Assert.Equal(DBNull.Value, row("opcncode"))
        Assert.Equal("PT1", row("ptcode"))
        Assert.Equal("OU2", Sql("SELECT ou_code FROM bb_hospital_outlet WHERE mh_code = @p0", HoCode).Rows(0)(0))
        Assert.Equal("12.5", page.Value("txtHemoLower"))
        Assert.Contains("format :<br/>Whole&nbsp;Blood&nbsp;Bag&nbsp;Number)", html)

        ' The placeholder saves no counter, and the screen still opens afterwards.
        page.Post(Saving("DRPnoMhBBCounter", "--Select--"))
        ' The placeholder leaves bb_hospital_outlet empty, so the hospital's earlier OU2 mapping
        ' is deleted.
        Assert.Empty(Sql("SELECT * FROM bb_hospital_outlet").Rows)
        ' A new session must still open when there is no mapping row and DefaultOutLet returns
        ' Nothing.
        Assert.DoesNotContain("Something Wrong Happens", New Browser().Open())
    End Sub

    <Fact>
    Public Sub AddingACounterListsItCheckedBesideThePostedRows()
        ResetData(central:=True)
        Sql("INSERT INTO bb_hospital_outlet VALUES ('H002', 'OU1')")
        Dim page As New Browser
        page.Open()
        ' Naming btnBBCounterAdd in __EVENTTARGET runs the add handler instead of Save; the new
        ' H003 row joins the stored H002 row, and both are checked.
        Dim html As String = page.Post("__EVENTTARGET", "btnBBCounterAdd", "DRPhospital", "H003", "DRPBBCounter", "OU2")

        Assert.Equal({"H002 OU1 True", "H003 OU2 True"}, CounterRows(html))
        Assert.Contains("MainHosCntrScroll();", html)
    End Sub

    <Theory>
    <InlineData("txtSbpLowerLimit", "txtSbpUpperlimit", "Invalid SBP Range")>
    <InlineData("txtDbpLowerLimit", "txtDbpUpperLimit", "Invalid DBP Range")>
    <InlineData("txtHemoLower", "txtHaemoupper", "Invalid Hemoglobin Range")>
    <InlineData("txtMinAge", "txtMaxAge", "Invalid Age Range")>
    Public Sub EachRangeCheckStopsTheSave(ByVal lower As String, ByVal upper As String, ByVal warning As String)
        ResetData(central:=False)
        Dim page As New Browser
        page.Open()
        ' Equal bounds count as invalid: 50 to 50 is rejected, the screen clears only the lower
        ' box, and no row is stored.
        Dim html As String = page.Post(Saving(lower, "50", upper, "50"))

        Assert.Contains("ShowError('Warning','" & warning, html)
        Assert.Equal("", page.Value(lower))
        Assert.Equal("50", page.Value(upper))
        Assert.Empty(Sql("SELECT * FROM bb_parameter").Rows)
    End Sub

    <Fact>
    Public Sub SavingAsCentralHospitalStoresExactlyTheCheckedRows()
        ResetData(central:=True)
        Sql("INSERT INTO bb_hospital_outlet VALUES ('H001', 'OU1'), ('H002', 'OU2')")
        Dim page As New Browser
        page.Open()
        ' The last checkbox is H002's row; posting it as Nothing drops the field, just as a
        ' browser omits an unchecked box.
        Dim unchecked As String = FormFields(page.Html).Keys.Last(Function(k) k.EndsWith("$chkDMaking"))
        page.Post(Saving(unchecked, Nothing))

        Dim stored As DataTable = Sql("SELECT mh_code || ' ' || ou_code FROM bb_hospital_outlet")
        ' SaveParameter deletes every mapping before inserting the checked rows, so the unchecked
        ' H002 row does not linger.
        Assert.Equal({"H001 OU1"}, stored.Rows.Cast(Of DataRow)().Select(Function(r) r(0)))
    End Sub

    <Fact>
    Public Sub AddingRejectsThePlaceholderAndAHospitalAlreadyListed()
        ResetData(central:=True)
        Sql("INSERT INTO bb_hospital_outlet VALUES ('H002', 'OU1')")
        Dim page As New Browser
        page.Open()

        Dim html As String = page.Post("__EVENTTARGET", "btnBBCounterAdd", "DRPhospital", "--Select--", "DRPBBCounter", "OU2")
        Assert.Contains("ShowError('Warning','Invalid selection');", html)
        ' H002 is already listed, so this add is refused and the list keeps only its stored row.
        html = page.Post("__EVENTTARGET", "btnBBCounterAdd", "DRPhospital", "H002", "DRPBBCounter", "OU2")
        Assert.Contains("ShowError('Warning','Counter for selected hospital already in list');", html)
        Assert.Equal({"H002 OU1 True"}, CounterRows(html))
    End Sub

    <Fact>
    Public Sub AFailedLoadShowsTheErrorAndLogsIt()
        ResetData(central:=False)
        ' Remembers the log's length so that only the text this test appends is searched; the
        ' length is 0 when the file does not exist yet.
        Dim logged As Long = If(IO.File.Exists(LogFile), New IO.FileInfo(LogFile).Length, 0)
        ' Renaming the table makes the page's query fail; Finally renames it back so that later
        ' tests, which run one at a time, find it again.
        Sql("ALTER TABLE bb_parameter RENAME TO bb_parameter_away")
        Dim html As String
        Try
            html = New Browser().Open()
        Finally
            Sql("ALTER TABLE bb_parameter_away RENAME TO bb_parameter")
        End Try

        Assert.Contains("ShowError('Error','Something Wrong Happens');", html)
        ' The entry must appear after the remembered length and must name the load that failed.
        Assert.Contains("BloodBankParameter > FormParameter()", IO.File.ReadAllText(LogFile).Substring(CInt(logged)))
    End Sub

End Class
