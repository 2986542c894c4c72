' Runs against the site that start.sh serves, with rows that each test writes to its database.
Public Class ApprovalStatusPageTests
    Private Const PageUrl As String = "http://127.0.0.1:8080/Theatre/TheaterViewSurgeryApprovalStatus.aspx"
    ''' <summary>
    ''' Goes four levels up from the test binaries into src, so the tests read the same web.config
    ''' as the site they call.
    ''' </summary>
    Private Shared ReadOnly SiteRoot As String = Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "src")
    Private Shared ReadOnly WebConfig As XDocument = XDocument.Load(Path.Combine(SiteRoot, "web.config"))
    ''' <summary>
    ''' This is the same key Global_asax copies into each session, so the settings rows below are
    ''' written under the site's own hospital code.
    ''' </summary>
    Private Shared ReadOnly HoCode As String = WebConfig...<appSettings>.<add>.First(Function(e) e.@key = "HoCode").@value

    Private Shared Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Using connection As New NpgsqlConnection(WebConfig...<connectionStrings>.<add>.First(Function(e) e.@name = "Theatre").@connectionString)
            connection.Open()
            Using command As New NpgsqlCommand(sql, connection)
                For i = 0 To values.Length - 1
                    ' Values bind by position to @p0, @p1 and so on, and Nothing becomes SQL NULL.
                    command.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
                Next
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Gives the site's hospital the settings SR, AN, EQ, SN, CN; Nothing leaves it without a row.</summary>
    Private Shared Sub SetSettings(ByVal flags As String)
        ' Deleting first lets tests run in any order without leftover settings.
        Execute("DELETE FROM HospitalConfig WHERE MHC_HOCODE = @p0", HoCode)
        If flags IsNot Nothing Then
            ' Each character of flags fills one column, so flags needs at least five characters.
            ' For example, "YYNYY" sets the third flag, EQ, to N.
            Execute("INSERT INTO HospitalConfig VALUES (@p0, @p1, @p2, @p3, @p4, @p5)", HoCode, flags(0), flags(1), flags(2), flags(3), flags(4))
        End If
    End Sub

    Private Shared Sub SetBooking(ByVal slno As Integer, ByVal ParamArray rows()() As String)
        ' Deleting first leaves the booking with exactly the given rows, and passing no rows
        ' leaves it empty.
        Execute("DELETE FROM TheatreBookingApproval WHERE TBC_SLNO = @p0", slno)
        For Each row In rows
            Execute("INSERT INTO TheatreBookingApproval (TBC_SLNO, TBC_TYPE, TypeName, ResType, Status) VALUES (@p0, @p1, @p2, @p3, @p4)", slno, row(0), row(1), row(2), row(3))
        Next
    End Sub

    Private Shared Sub SetFullBooking()
        ' Covers every section type. It includes two surgeon rows to check per-section numbering,
        ' mixed-case ResType and Status values that the page is expected to title-case, and
        ' Nothing ResType for nurses and equipment, whose rows then show no type column.
        SetBooking(900001,
            {"SR", "Dr Test Alpha", "primary surgeon", "pending approval"},
            {"AN", "Dr Test Gamma", "GENERAL", "approved"},
            {"SR", "Dr Test Beta", "assistant", "APPROVED"},
            {"CN", "Nurse Test Delta", Nothing, "pending"},
            {"SN", "Nurse Test Epsilon", Nothing, "rejected"},
            {"EQ", "Test C-Arm", Nothing, "pending"})
        ' A second serial lets the tests check that only the requested booking is shown.
        SetBooking(900002, {"SR", "Dr Other Booking", "primary", "pending"})
    End Sub

    Private Shared Function GetPage(ByVal query As String) As String
        Using client As New WebClient
            ' Whitespace collapses to single spaces, so the expected cell markup matches
            ' regardless of line breaks or indentation.
            Return Regex.Replace(client.DownloadString(PageUrl & query), "\s+", " ")
        End Using
    End Function

    Private Shared Function Section(ByVal html As String, ByVal divId As String) As String
        ' The lazy match stops at the first table end after the div. A missing div gives an empty
        ' string, so Contains fails and DoesNotContain passes.
        Return Regex.Match(html, "id=""" & divId & """>(.*?)</table>").Groups(1).Value
    End Function

    <Fact>
    Public Sub ShowsEachSectionWithTheBookingsRowsOfItsType()
        SetSettings("YYYYY")
        SetFullBooking()
        Dim html = GetPage("?tbSlno=900001")

        Dim surgeons = Section(html, "DivSurgeon")
        Assert.Contains("Summary Of Surgeon(s)", surgeons)
        ' Numbering restarts at 1 in each section, and "pending approval" is expected as "Pending
        ' Approval".
        Assert.Contains("<td> 1 </td> <td> Dr Test Alpha </td> <td> Primary Surgeon </td> <td> Pending Approval </td>", surgeons)
        Assert.Contains("<td> 2 </td> <td> Dr Test Beta </td> <td> Assistant </td> <td> Approved </td>", surgeons)
        Assert.Contains("<td> 1 </td> <td> Dr Test Gamma </td> <td> General </td> <td> Approved </td>", Section(html, "DivAnaesthesiologist"))
        Assert.Contains("<td> 1 </td> <td> Nurse Test Delta </td> <td> Pending </td>", Section(html, "DivCirculatoryNurse"))
        Assert.Contains("<td> 1 </td> <td> Nurse Test Epsilon </td> <td> Rejected </td>", Section(html, "DivScrubNurse"))
        Assert.Contains("<td> 1 </td> <td> Test C-Arm </td> <td> Pending </td>", Section(html, "DivEquiptment"))
        ' The AN row must appear only under anaesthesiologists, and the other booking's row must
        ' appear nowhere.
        Assert.DoesNotContain("Dr Test Gamma", surgeons)
        Assert.DoesNotContain("Dr Other Booking", html)
        Assert.DoesNotContain("ShowError", html)
    End Sub

    <Fact>
    Public Sub HidesTheSectionWhoseSettingIsNotY()
        SetSettings("YYNYY")
        SetFullBooking()
        Dim html = GetPage("?tbSlno=900001")

        ' The spelling matches the page's DivEquiptment id.
        Assert.DoesNotContain("Summary Of Equiptment", html)
        Assert.DoesNotContain("Test C-Arm", html)
        Assert.Contains("Dr Test Alpha", Section(html, "DivSurgeon"))
        Assert.Contains("Nurse Test Epsilon", Section(html, "DivScrubNurse"))
    End Sub

    <Theory>
    <InlineData("?tbSlno=900003", "YYYYY", "No data found")>
    <InlineData("", "YYYYY", "No data found")>
    <InlineData("?tbSlno=900001", Nothing, "No parameter found")>
    Public Sub WarnsAndHidesEverySectionWhenDataOrSettingsAreMissing(ByVal query As String, ByVal flags As String, ByVal warning As String)
        SetSettings(flags)
        SetFullBooking()
        ' Serial 900003 has no rows, while an absent tbSlno and a missing settings row are the
        ' other two failure cases.
        SetBooking(900003)
        Dim html = GetPage(query)

        ' The expected text keeps the space before the closing quote.
        Assert.Contains("ShowError('Warning','" & warning & " ');", html)
        Assert.DoesNotContain("Summary Of", html)
    End Sub

    <Fact>
    Public Sub LogsAnErrorWithMethodAndUrlAndTellsTheUser()
        SetSettings("YYYYY")
        ' The GUID makes this run's log entry unique, and the non-numeric text makes the ::numeric
        ' cast fail.
        Dim query = "?tbSlno=not-a-number-" & Guid.NewGuid().ToString("N")
        Dim html = GetPage(query)

        Assert.Contains("ShowError('Error','Error in loading pending details ');", html)
        Dim log = File.ReadAllText(Path.Combine(SiteRoot, "App_Data", "ErrorLog.txt"))
        ' Regex.Escape keeps the dots and the question mark in the path literal, and the pattern
        ' requires the query string in the logged path.
        Assert.Matches("Method : LoadPendingSurgeryApproval , Exception: .* Exception Path : " & Regex.Escape("/Theatre/TheaterViewSurgeryApprovalStatus.aspx" & query), log)
    End Sub
End Class
