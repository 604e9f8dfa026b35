<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The CRM Issue screen's jobs, each through the served page.
Public Class CRMIssueTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each starts with an empty Browser and must Open
    ''' before Click.
    ''' </summary>
    Private ReadOnly browser As New Browser()

    Private Shared Function FormIsOpen(ByVal html As String) As Boolean
        ' ShowEntry's inline display:block on the entry div marks the form as open; [^>]* keeps
        ' the match inside that tag.
        Return Regex.IsMatch(html, "id=""ctl00_ContentPlaceHolder1_AddIssueDiv""[^>]*display:\s*block")
    End Function

    Private Function SaveNew(ByVal issueName As String, ByVal description As String, ByVal active As String) As String
        ' Posts as a new entry: hdnSlno "0" inserts, and an empty hidissuename makes the duplicate
        ' check run.
        Return browser.Click("btnSave", "hdnSlno", "0", "hdnmode", "New", "hidissuename", "", "txtIssue", issueName, "txtDesc", description, "cmbActive", active)
    End Function

    <Fact>
    Public Sub OpensTheScreenInItsMasterPage()
        Dim html As String = browser.Open()
        Assert.Contains("<form method=""post"" action=""CRMIssue.aspx"" id=""ctl00_form1"">", html)
        For Each control As String In {"txtIssue", "txtDesc", "cmbActive", "btnSave", "btClose", "divContent", "imbtnback"}
            Assert.Contains("id=""ctl00_ContentPlaceHolder1_" & control & """", html)
        Next
        Assert.Contains("onclick=""NewIssue();""", html)
        Assert.Contains("function EditIssue(row)", html)
        ' A first load never calls ShowEntry, so the form carries no display:block.
        Assert.False(FormIsOpen(html))
    End Sub

    <Fact>
    Public Sub ListsNoDataFoundWhenNothingIsStored()
        ' Empties the shared SQLite file directly; parallel runs are off for the assembly, so no
        ' other test writes meanwhile.
        Process.Start("sqlite3", """" & Environment.GetEnvironmentVariable("CRM_SITE") & "/App_Data/CRM.db"" ""DELETE FROM CRMIssue""").WaitForExit()
        Dim html As String = browser.Open()
        Assert.Contains("No Data Found !", html)
        Assert.DoesNotContain("<table class=""GridTable"">", html)
    End Sub

    <Fact>
    Public Sub SaveStoresANewIssueAndListsIt()
        browser.Open()
        Dim html As String = SaveNew("Printer", "Out of toner & ink", "N")
        Assert.Contains("<td>Printer</td><td>Out of toner &amp; ink</td><td>No</td>", html)
        Assert.False(FormIsOpen(html))
        ' A fresh Browser's GET shows that the row came from the database, not only from the
        ' postback.
        Assert.Contains("<td>Printer</td><td>Out of toner &amp; ink</td><td>No</td>", New Browser().Open())
    End Sub

    <Fact>
    Public Sub EditLoadsTheIssueAndSaveUpdatesIt()
        browser.Open()
        Dim slno As String = Regex.Match(SaveNew("Network", "Slow", "Y"), "<td>(\d+)</td><td>Network</td>").Groups(1).Value
        ' Posts the hidden fields as the page's EditIssue script would for that row.
        Dim html As String = browser.Click("btnEditDisp", "hdnSlno", slno, "hidissuename", "Network", "hdnmode", "Edit")
        Assert.True(FormIsOpen(html))
        Assert.Contains(">Edit Issue</div>", html)
        Assert.Contains("value=""Network""", html)
        Assert.Contains(">Slow</textarea>", html)
        ' Only the typed fields are posted; the next assert finds the same slno, so the save
        ' updated the row rather than inserting one.
        html = browser.Click("btnSave", "txtIssue", "Network", "txtDesc", "Down", "cmbActive", "N")
        Assert.Contains("<td>" & slno & "</td><td>Network</td><td>Down</td><td>No</td>", html)
        Assert.DoesNotContain("<td>Slow</td>", html)
        Assert.False(FormIsOpen(html))
    End Sub

    <Fact>
    Public Sub CloseStoresNothingAndClearsTheForm()
        browser.Open()
        Dim html As String = browser.Click("btClose", "hdnSlno", "0", "hdnmode", "New", "txtIssue", "Mail", "txtDesc", "Bounces", "cmbActive", "N")
        Assert.False(FormIsOpen(html))
        Assert.DoesNotContain("<td>Mail</td>", html)
        Assert.DoesNotContain("Bounces", html)
        ' CloseEntry resets cmbActive to Y.
        Assert.Contains("<option selected=""selected"" value=""Y"">", html)
    End Sub

    <Fact>
    Public Sub SaveRefusesAnEmptyFieldAndKeepsWhatWasTyped()
        browser.Open()
        ' A lone space trims to empty.
        Dim html As String = SaveNew("Phone", " ", "Y")
        Assert.Contains("alert(""Please enter the Issue and its Description."");", html)
        Assert.True(FormIsOpen(html))
        Assert.Contains(">New Issue</div>", html)
        Assert.Contains("value=""Phone""", html)
        Assert.DoesNotContain("<td>Phone</td>", html)
    End Sub

    <Fact>
    Public Sub SaveRefusesANameThatAnotherIssueHas()
        browser.Open()
        ' Whether this stores Desk or Desk is already present, the second save is refused.
        SaveNew("Desk", "Wobbles", "Y")
        Dim html As String = SaveNew("Desk", "Again", "Y")
        Assert.Contains("alert(""The Issue \u0027Desk\u0027 already exists."");", html)
        Assert.True(FormIsOpen(html))
        Assert.DoesNotContain("<td>Again</td>", html)
    End Sub

    <Fact>
    Public Sub BackReturnsToThePageItWasOpenedFrom()
        browser.Open(Browser.SiteUrl & "/CRM/Home.aspx")
        ' An intervening postback checks that view state keeps the referrer.
        browser.Click("btClose")
        ' In a partial postback, Response.Redirect answers with a pageRedirect delta entry, not an
        ' HTTP redirect.
        Assert.Contains("|pageRedirect||" & Browser.SiteUrl & "/CRM/Home.aspx|", browser.Click("imbtnback"))
        Dim direct As New Browser()
        direct.Open()
        ' With no referrer, back falls to Request.Path.
        Assert.Contains("|pageRedirect||/CRM/CRMIssue.aspx|", direct.Click("imbtnback"))
    End Sub
End Class
