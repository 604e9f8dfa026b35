''' <summary>
''' Maintains the CRMIssue table. Every load rebuilds the issue list from the database, and one
''' entry form serves both new and edited issues. The posted hidden fields hdnSlno, hidissuename and
''' hdnmode say which row is open and in which mode. btnEditDisp loads that row into the form, and
''' btnSave inserts or updates it. CloseEntry puts those fields back to new-entry defaults and hides
''' the form, and every database access goes through Query with positional parameters.
''' </summary>
Public Class CRM_CRMIssue
    Inherits Page

    Protected divLoadMessage As UpdateProgress
    Protected UpdatePanel2 As UpdatePanel
    Protected divContent As HtmlGenericControl
    Protected hdnSlno As HtmlInputHidden
    Protected hidissuename As HtmlInputHidden
    Protected hdnmode As HtmlInputHidden
    Protected WithEvents btnEditDisp As HtmlInputButton
    Protected infodiv As HtmlGenericControl
    Protected WithEvents imbtnback As ImageButton
    Protected CRMIssueDtls As HtmlGenericControl
    Protected divBackground As HtmlGenericControl
    Protected AddIssueDiv As HtmlGenericControl
    Protected divTitle As HtmlGenericControl
    Protected txtIssue As HtmlInputText
    Protected txtDesc As HtmlTextArea
    Protected cmbActive As HtmlSelect
    Protected WithEvents btnSave As Button
    Protected WithEvents btClose As Button

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Only the first GET records the referrer; view state carries it through later postbacks
        ' for imbtnback.
        If Not IsPostBack AndAlso Request.UrlReferrer IsNot Nothing Then
            ViewState("Referrer") = Request.UrlReferrer.ToString()
        End If
        ' Runs on postbacks too, because the list is a LiteralControl added in code and view state
        ' does not restore it; Load runs before the click handlers.
        ShowIssues()
    End Sub

    Protected Sub btnEditDisp_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnEditDisp.ServerClick
        ' Precondition: hdnSlno holds the Slno of an existing row; CLng needs a number and Rows(0)
        ' needs a match.
        Dim issue As DataRow = Query("SELECT IssueName, Description, Active FROM CRMIssue WHERE Slno = @p0", CLng(hdnSlno.Value)).Rows(0)
        txtIssue.Value = issue("IssueName")
        txtDesc.Value = issue("Description")
        cmbActive.Value = issue("Active")
        ShowEntry(True)
    End Sub

    Protected Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Dim issueName As String = txtIssue.Value.Trim(), description As String = txtDesc.Value.Trim()
        ' Checked after trimming, so a description of only spaces counts as empty; the form stays
        ' open with what was typed.
        If issueName = "" OrElse description = "" Then
            Alert("Please enter the Issue and its Description.")
            ShowEntry(True)
        ElseIf issueName <> hidissuename.Value AndAlso Query("SELECT Slno FROM CRMIssue WHERE IssueName = @p0", issueName).Rows.Count > 0 Then
            Alert("The Issue '" & issueName & "' already exists.")
            ShowEntry(True)
        Else
            ' "0" marks a new entry, the value CloseEntry leaves; any other value is the Slno to
            ' update.
            If hdnSlno.Value = "0" Then
                Query("INSERT INTO CRMIssue (IssueName, Description, Active) VALUES (@p0, @p1, @p2)", issueName, description, cmbActive.Value)
            Else
                Query("UPDATE CRMIssue SET IssueName = @p0, Description = @p1, Active = @p2 WHERE Slno = @p3", issueName, description, cmbActive.Value, CLng(hdnSlno.Value))
            End If
            CloseEntry()
            ' Needed again because Page_Load built the list before this save.
            ShowIssues()
        End If
    End Sub

    Protected Sub btClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btClose.Click
        CloseEntry()
    End Sub

    Protected Sub imbtnback_Click(ByVal sender As Object, ByVal e As ImageClickEventArgs) Handles imbtnback.Click
        ' Falls back to the page's own path when no referrer was recorded.
        Response.Redirect(If(ViewState("Referrer"), Request.Path))
    End Sub

    ' Lists the stored issues; a row's click opens it for editing (EditIssue in the page's script).
    Private Sub ShowIssues()
        Dim issues As DataTable = Query("SELECT Slno, IssueName, Description, Active FROM CRMIssue ORDER BY Slno")
        Dim html As New StringBuilder("<table class=""GridTable""><tr><th>Sl No</th><th>Issue</th><th>Description</th><th>Active</th></tr>")
        For Each issue As DataRow In issues.Rows
            ' Names and descriptions are HTML-encoded, so "toner & ink" shows as "toner &amp;
            ' ink"; Active "Y" shows Yes, any other value No.
            html.AppendFormat("<tr onclick=""EditIssue(this);""><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td></tr>", issue("Slno"),
                              HttpUtility.HtmlEncode(issue("IssueName")), HttpUtility.HtmlEncode(issue("Description")), If(issue("Active") = "Y", "Yes", "No"))
        Next
        infodiv.Visible = issues.Rows.Count = 0
        CRMIssueDtls.Visible = Not infodiv.Visible
        ' Clearing keeps a single table when the list is built twice in one request, on load and
        ' after a save.
        CRMIssueDtls.Controls.Clear()
        CRMIssueDtls.Controls.Add(New LiteralControl(html.Append("</table>").ToString()))
    End Sub

    Private Sub ShowEntry(ByVal visible As Boolean)
        ' Any posted mode but "Edit" titles the form New Issue.
        divTitle.InnerText = If(hdnmode.Value = "Edit", "Edit Issue", "New Issue")
        For Each entryPart As HtmlGenericControl In {divBackground, AddIssueDiv}
            entryPart.Attributes("style") = entryPart.Attributes("style") ' Mono's Style keeps the markup's style, not the view state's, until it is set anew
            entryPart.Style("display") = If(visible, "block", "none")
        Next
    End Sub

    Private Sub CloseEntry()
        txtIssue.Value = ""
        txtDesc.Value = ""
        ' New-entry defaults, so the next save inserts and runs the duplicate check.
        cmbActive.Value = "Y"
        hdnSlno.Value = "0"
        hidissuename.Value = ""
        ShowEntry(False)
    End Sub

    Private Sub Alert(ByVal message As String)
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "Alert", "alert(" & HttpUtility.JavaScriptStringEncode(message, True) & ");", True)
    End Sub

    ' Runs one statement on the CRM database (web.config's connection string "CRM") with @p0, @p1, ... as its values.
    Private Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim setting As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("CRM")
        Using connection As DbConnection = DbProviderFactories.GetFactory(setting.ProviderName).CreateConnection()
            connection.ConnectionString = setting.ConnectionString
            connection.Open()
            Using command As DbCommand = connection.CreateCommand()
                command.CommandText = sql
                For i As Integer = 0 To values.Length - 1
                    Dim parameter As DbParameter = command.CreateParameter()
                    ' Names follow position: values(0) is @p0, values(1) is @p1.
                    parameter.ParameterName = "@p" & i
                    parameter.Value = values(i)
                    command.Parameters.Add(parameter)
                Next
                Dim table As New DataTable()
                ' INSERT and UPDATE also go through the reader and return an empty table.
                table.Load(command.ExecuteReader())
                Return table
            End Using
        End Using
    End Function
End Class
