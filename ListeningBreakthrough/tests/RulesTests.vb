Imports ListeningBreakthrough

' The key, expiry and date rules the activation rests on. Dates are chosen with two-digit months
' and days, so that no result rests on the hidden zero-padding string.
Public Class RulesTests
    Implements IDisposable

    Private ReadOnly _saved As New UiKit.Globals()

    Public Sub Dispose() Implements IDisposable.Dispose
        _saved.Dispose()
    End Sub

    ' Each malformed key stops at a different check; none may pass.
    <Theory>
    <InlineData("")>
    <InlineData("short")>
    <InlineData("numeric prefix")>
    <InlineData("product code")>
    <InlineData("signature")>
    Public Sub VerifyKey_RefusesMalformedKeys(fault As String)
        GlobalState.StatusText = "ab12"
        Dim key As String
        Select Case fault
            Case "" : key = String.Empty
            Case "short" : key = "12345" & New String("0"c, 19) & "ab12" & New String("A"c, 171)
            Case "numeric prefix" : key = "1234x" & New String("0"c, 19) & "ab12" & New String("A"c, 172)
            Case "product code" : key = "12345" & New String("0"c, 19) & "zz99" & New String("A"c, 172)
            Case Else : key = "12345" & New String("0"c, 19) & "AB12" & New String("A"c, 172)
        End Select
        Using f As New FormActivate()
            Assert.False(f.VerifyKey(key))
        End Using
    End Sub

    ' Key characters 21-23: "d" and a day count, or a month count, "000" meaning 999 months.
    <Theory>
    <InlineData("d30", "2020-10-15", "2020-11-14")>
    <InlineData("012", "2020-10-15", "2021-10-15")>
    <InlineData("000", "2020-07-15", "2103-10-15")>
    <InlineData("x12", "2020-10-15", "1900-01-01")>
    Public Sub GetExpiredDate_CountsDaysOrMonthsFromActivation(term As String, activated As String, expected As String)
        ListeningBreakthrough.My.MyProject.Forms.FormMain.labelExpiredDate.Text = String.Empty
        Using f As New FormActivate()
            Assert.Equal(Date.Parse(expected), f.GetExpiredDate_Date(KeyWithTerm(term), Date.Parse(activated)))
        End Using
    End Sub

    ' A month key bought while a licence runs adds the days still left on it; an expired one adds
    ' nothing.
    <Theory>
    <InlineData(-5, 0, 0)>
    <InlineData(10, 10, 11)>
    Public Sub GetExpiredDate_MonthKey_CarriesOverTheDaysLeft(daysLeft As Integer, fewest As Integer, most As Integer)
        Dim main = ListeningBreakthrough.My.MyProject.Forms.FormMain
        main.labelExpiredDate.Text = CStr(Date.Today.AddDays(daysLeft))
        Using f As New FormActivate()
            Dim added = (f.GetExpiredDate_Date(KeyWithTerm("012"), #10/10/2020#) - #10/10/2021#).Days
            Assert.InRange(added, fewest, most)
        End Using
    End Sub

    <Fact>
    Public Sub GetGMT_Date_Str_IsGmtYearMonthDay()
        Dim sep = StringDecoder.GetString(313379635)
        Dim gmt = Date.UtcNow
        Using main As New FormMain()
            Dim parts = main.GetGMT_Date_Str().Split({sep}, StringSplitOptions.None)
            Assert.Equal(3, parts.Length)
            Assert.Equal(CStr(gmt.Year), parts(0))
            ' Two digits each; the last digit does not rest on the hidden padding.
            Assert.Equal(2, parts(1).Length)
            Assert.Equal(2, parts(2).Length)
            Assert.Equal(CStr(gmt.Month Mod 10), parts(1).Substring(1))
            Assert.Equal(CStr(gmt.Day Mod 10), parts(2).Substring(1))
        End Using
    End Sub

    Private Shared Function KeyWithTerm(term As String) As String
        Return New String("0"c, 21) & term & "0000"
    End Function
End Class
