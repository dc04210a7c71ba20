' Runs against the site that test.sh starts (SITE_URL, default http://127.0.0.1:8080) and the
' database it prepares. Each test seeds its own hospital code and posts as a browser posts.
Public Class StayIncreaseListTests
    Const Db As String = "Host=127.0.0.1;Database=cas;Username=cas;Password=cas"
    Const ListPage As String = "/PAssessment/AssessmentStayIncreaseList.aspx"
    Shared ReadOnly SiteUrl As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")

    ''' <summary>
    ''' A fresh code per test instance, "T" followed by eight hex digits; the page filters by
    ''' hospital code, so rows seeded by other tests never show in this test's lists.
    ''' </summary>
    ReadOnly Hospital As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 8)
    ''' <summary>
    ''' Redirects are not followed, so tests can check the status and Location themselves, and the
    ''' cookie container carries the session cookie from SignIn into every later request.
    ''' </summary>
    ReadOnly Client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False, .CookieContainer = New CookieContainer()}) With {.BaseAddress = New Uri(SiteUrl)}
    ''' <summary>
    ''' Counts the admissions this instance has seeded and numbers their IP numbers.
    ''' </summary>
    Dim Admissions As Integer

    Private Shared Function Exec(sql As String, ParamArray values() As Object) As Object
        Using connection As New Npgsql.NpgsqlConnection(Db), command As New Npgsql.NpgsqlCommand(sql, connection)
            For i = 0 To values.Length - 1
                ' Values bind in order to @p0, @p1 and so on; Nothing becomes a database null,
                ' which is how optional room days and approval days are left empty.
                command.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            connection.Open()
            ' Returns the first column of the first row, which lets the RETURNING clause in Assess
            ' hand back the new code.
            Return command.ExecuteScalar()
        End Using
    End Function

    ' Admits a patient named name at hospital ho, stay days ago, with one assessment; returns the IP number.
    Private Function Admit(name As String, stay As Integer, roomDays As Integer?, payCash As String, approval As Integer?,
                           Optional ho As String = Nothing, Optional discharged As Boolean = False) As String
        Admissions += 1
        ' Gives Hospital-01, Hospital-02 and so on, unique within the test; the same string also
        ' serves as the patient number.
        Dim ipNo = Hospital & "-" & Admissions.ToString("00")
        Exec("INSERT INTO PATIENT VALUES (@p0, @p1)", ipNo, name)
        ' Admission date is today minus stay, so the page's DateDif equals stay; the CASE has no
        ' ELSE, so an undischarged admission gets a null discharge date and stays in the list.
        Exec("INSERT INTO INPATIENT VALUES (@p0, @p0, @p1, CURRENT_DATE - @p2, CASE WHEN @p3 THEN CURRENT_DATE END)", ipNo, If(ho, Hospital), stay, discharged)
        Assess(ipNo, 0, roomDays, payCash, approval)
        Return ipNo
    End Function

    Private Shared Function Assess(ipNo As String, daysAgo As Integer, roomDays As Integer?, payCash As String, approval As Integer?, Optional pending As String = "Y") As Integer
        ' The new code is one above the highest in the whole table, so it rises with each call and
        ' wins the code tie-break on equal dates. Values go positionally: IP number, date daysAgo
        ' before today, pending flag, room days, pay-cash flag, approval days.
        Return CInt(Exec("INSERT INTO PASSESSMENT SELECT COALESCE(MAX(PAN_CODE), 0) + 1, @p0, CURRENT_DATE - @p1, @p2, @p3, @p4, @p5 FROM PASSESSMENT RETURNING PAN_CODE",
                         ipNo, daysAgo, pending, roomDays, payCash, approval))
    End Function

    Private Function SignIn() As String
        Dim response = Client.PostAsync("/Login.aspx", New FormUrlEncodedContent({KeyValuePair.Create("HoCode", Hospital)})).Result
        ' The sign-in answers a non-empty hospital code with a redirect; the list is then opened
        ' with the session it set.
        Assert.Equal(HttpStatusCode.Redirect, response.StatusCode)
        Return Open(ListPage)
    End Function

    Private Function Open(path As String) As String
        Dim response = Client.GetAsync(path).Result
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return response.Content.ReadAsStringAsync().Result
    End Function

    ' Posts the page back as a browser does: its hidden fields, the checked radio, then fields.
    Private Function PostBack(page As String, ParamArray fields() As String) As HttpResponseMessage
        Dim form As New Dictionary(Of String, String) From {{"__EVENTTARGET", ""}, {"__EVENTARGUMENT", ""}}
        ' Copies every hidden field whose name starts with two underscores, such as the view
        ' state, decoding the HTML entities the page wrote into the value attribute.
        For Each hidden As Match In Regex.Matches(page, "name=""(__\w+)"" id=""\w+"" value=""([^""]*)""")
            form(hidden.Groups(1).Value) = WebUtility.HtmlDecode(hidden.Groups(2).Value)
        Next
        ' Takes the value of the radio marked checked so the postback keeps the chosen list; with
        ' no match it posts an empty value.
        form("CaCr") = Regex.Match(page, "name=""CaCr"" value=""(\w+)"" checked").Groups(1).Value
        ' Fields are name and value pairs applied last, so they override the hidden fields and the
        ' radio; an odd count throws.
        For i = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Return Client.PostAsync(ListPage, New FormUrlEncodedContent(form)).Result
    End Function

    Private Function Click(page As String, radio As String) As String
        ' Naming the radio both as event target and as the posted CaCr value mimics its automatic
        ' postback.
        Return PostBack(page, "__EVENTTARGET", radio, "CaCr", radio).Content.ReadAsStringAsync().Result
    End Function

    Private Shared Function Listed(page As String, Optional label As String = "lblPt_Name") As String()
        ' Reads the text of each element whose id ends in the label and a row index, in page
        ' order, e.g. "Cash Five" from the first row's lblPt_Name.
        Return Regex.Matches(page, "_" & label & "_\d+"">([^<]*)<").Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    <Fact>
    Sub FirstLoadShowsTheCashListWithAssessedDays()
        ' Cash Five has been in seven days with five assessed room days; Credit Four is on credit
        ' with four approved days and belongs only to the other list.
        Admit("Cash Five", 7, 5, "Y", Nothing)
        Admit("Credit Four", 6, 9, "N", 4)
        Dim page = SignIn()
        Assert.Equal({"Cash Five"}, Listed(page))
        Assert.Contains("Ass. Room Days", page)
        Assert.DoesNotContain("Approved Room Days", page)
        Assert.Equal({"5"}, Listed(page, "lbl_AssPending"))
        Assert.Equal({"7"}, Listed(page, "lbl_AssTotal"))
        ' The escaped slashes stay literal whatever the culture's date separator; the seeded
        ' assessment is dated today.
        Assert.Contains("<td>" & Date.Today.ToString("dd\/MM\/yyyy") & "</td>", page)
    End Sub

    <Fact>
    Sub WithoutSignInTheListSendsToTheSignIn()
        ' A client with no session cookie, so the session check finds no hospital code.
        Dim response = Client.GetAsync(ListPage).Result
        Assert.Equal(HttpStatusCode.Redirect, response.StatusCode)
        Assert.Equal("/Login.aspx", response.Headers.Location.OriginalString)
    End Sub

    <Fact>
    Sub CreditRadioShowsTheApprovedListAndCashRadioGoesBack()
        Admit("Cash Five", 7, 5, "Y", Nothing)
        Admit("Credit Four", 6, 9, "N", 4)
        ' Credit Four qualifies because four approved days are above zero and below its six-day
        ' stay.
        Dim credit = Click(SignIn(), "rdoCrInsu")
        Assert.Equal({"Credit Four"}, Listed(credit))
        Assert.Equal({"4"}, Listed(credit, "lbl_AprDays"))
        Assert.Contains("Based on probable no. of days in hospital by corporate or insurance approval days", credit)
        Assert.Contains("Approved Room Days", credit)
        Assert.DoesNotContain("Ass. Room Days", credit)

        Dim cash = Click(credit, "rdoCash")
        Assert.Equal({"Cash Five"}, Listed(cash))
        Assert.Contains("Based on probable no. of days in hospital by doctor", cash)
        Assert.Contains("Ass. Room Days", cash)
        Assert.DoesNotContain("Approved Room Days", cash)
    End Sub

    <Fact>
    Sub PagingKeepsTheChosenListAndItsNumbering()
        For i = 1 To 16
            Admit("Credit " & i, 6, 9, "N", 4)
        Next
        Admit("Cash Five", 7, 5, "Y", Nothing)
        Dim credit = Click(SignIn(), "rdoCrInsu")
        ' Sixteen credit rows with fifteen on the first page leave one for page two, posted as the
        ' grid's Page$2 event.
        Assert.Equal(15, Listed(credit).Length)
        Assert.Contains("Page$2", credit)
        Dim second = PostBack(credit, "__EVENTTARGET", "grdStayIncGrid", "__EVENTARGUMENT", "Page$2").Content.ReadAsStringAsync().Result
        Assert.Equal({"Credit 16"}, Listed(second))
        ' Serials continue across pages, and the credit header remains, so the paging postback
        ' kept the credit radio.
        Assert.Equal({"16"}, Listed(second, "lblSl"))
        Assert.Contains("Approved Room Days", second)
    End Sub

    <Fact>
    Sub RowButtonOpensThePatientsAssessment()
        Dim ipNo = Admit("Cash Five", 7, 5, "Y", Nothing)
        Dim panCode = Exec("SELECT PAN_CODE FROM PASSESSMENT WHERE IP_NO = @p0", ipNo)
        ' An image button posts its click position as .x and .y fields; ctl02 names the grid's
        ' first data row.
        Dim response = PostBack(SignIn(), "grdStayIncGrid$ctl02$btnNewAssessment.x", "4", "grdStayIncGrid$ctl02$btnNewAssessment.y", "6")
        Assert.Equal(HttpStatusCode.Redirect, response.StatusCode)
        ' PAssNo carries the assessment code, not the IP number.
        Assert.EndsWith("/PAssessment/Assessment.aspx?PAssNo=" & panCode.ToString() & "&Mode=E&NewAss=N", response.Headers.Location.OriginalString)
    End Sub

    <Fact>
    Sub BackFromTheAssessmentShowsDataSavedOnceBesideOtherScripts()
        SignIn()
        ' The assessment editor's Save returns here with FrmPage=ASS.
        Dim back = Open(ListPage & "?FrmPage=ASS")
        Assert.Contains("ShowError('Info','Data Saved ');", back)
        ' This hospital has no patients, so the empty-list script runs too; both survive in one
        ' response because each startup script gets its own key and a closing semicolon.
        Assert.Contains("$('#infodiv').show();", back)
        ' The postback goes to the page without the query string, so the message is not repeated.
        Assert.DoesNotContain("Data Saved", Click(back, "rdoCrInsu"))
    End Sub

    <Fact>
    Sub NothingToListShowsInfoAndClearsTheGrid()
        Dim empty = SignIn()
        Assert.Contains("$('#infodiv').show();", empty)
        ' With no rows the grid is not rendered at all.
        Assert.DoesNotContain("grdStayIncGrid", empty)

        Admit("Cash Five", 7, 5, "Y", Nothing)
        Dim cash = Open(ListPage)
        Assert.DoesNotContain("$('#infodiv').show();", cash)
        Dim credit = Click(cash, "rdoCrInsu")
        Assert.Empty(Listed(credit))
        ' The lone cash patient has no approval days, so the credit list is empty and the grid
        ' disappears again.
        Assert.DoesNotContain("grdStayIncGrid", credit)
        Assert.Contains("$('#infodiv').show();", credit)
    End Sub

    <Fact>
    Sub FailureIsLoggedAndReported()
        ' Four levels up from the test output folder to the folder holding src, then the site's
        ' log file.
        Dim log = Path.Combine(AppContext.BaseDirectory, "../../../../src/App_Data/ErrorLog.txt")
        ' Only text appended after this length is read, so earlier entries cannot satisfy the
        ' check.
        Dim before = If(File.Exists(log), New FileInfo(log).Length, 0)
        ' Null room days make the list load fail, which the page reports and logs.
        Admit("No Days", 7, Nothing, "Y", Nothing)
        Dim page = SignIn()
        Assert.Contains("ShowError('Error','Something Wrong Happens ')", page)
        Using reader As New StreamReader(log)
            reader.BaseStream.Seek(before, SeekOrigin.Begin)
            Assert.Contains("Method : LoadStayIncreaseList", reader.ReadToEnd())
        End Using
    End Sub

    <Fact>
    Sub CashListHoldsCashPatientsWhoseProbableDaysAreBelowTheStay()
        ' Worked rule: 5 and 6 are below stays of 7 and 8, 7 is not below 7, 9 is above, and the
        ' credit patient is left out despite 5 below 7.
        Admit("Five Of Seven", 7, 5, "Y", Nothing)
        Admit("Seven Of Seven", 7, 7, "Y", Nothing)
        Admit("Nine Of Seven", 7, 9, "Y", Nothing)
        Admit("Credit Five Of Seven", 7, 5, "N", 3)
        Admit("Six Of Eight", 8, 6, "Y", Nothing)
        Dim cash = SignIn()
        Assert.Equal({"Five Of Seven", "Six Of Eight"}, Listed(cash))
        ' Serials follow the filtered list, so Six Of Eight, the fifth admitted, is numbered 2.
        Assert.Equal({"1", "2"}, Listed(cash, "lblSl"))
    End Sub

    <Fact>
    Sub CreditListHoldsNonCashPatientsWhoseApprovedDaysAreAboveZeroAndBelowTheStay()
        ' Only Four Of Six passes: six approved days equal the stay, zero and null approval fail
        ' the above-zero test, and the cash patient belongs to the cash list.
        Admit("Four Of Six", 6, 9, "N", 4)
        Admit("Six Of Six", 6, 1, "N", 6)
        Admit("Zero Approved", 6, 1, "N", 0)
        Admit("No Approval", 6, 1, "N", Nothing)
        Admit("Cash Four Of Six", 6, 9, "Y", 4)
        Dim credit = Click(SignIn(), "rdoCrInsu")
        Assert.Equal({"Four Of Six"}, Listed(credit))
        Assert.Equal({"1"}, Listed(credit, "lblSl"))
    End Sub

    <Fact>
    Sub OnlyPatientsStillInAtTheHospitalAppearWithTheirLatestAssessment()
        Dim ipNo = Admit("Reassessed", 7, 5, "Y", Nothing)
        ' The assessment Admit seeded is dated today and is the latest, so its 5 room days show;
        ' the 9 from three days ago would drop the patient from the cash list.
        Assess(ipNo, 3, 9, "Y", Nothing)
        Assess(ipNo, 5, 2, "Y", Nothing)
        ' The query filters out both the discharged admission and the one under another hospital
        ' code.
        Admit("Discharged", 7, 5, "Y", Nothing, discharged:=True)
        Admit("Elsewhere", 7, 5, "Y", Nothing, ho:=Hospital & "X")
        Dim page = SignIn()
        Assert.Equal({"Reassessed"}, Listed(page))
        Assert.Equal({"5"}, Listed(page, "lbl_AssPending"))
    End Sub
End Class
