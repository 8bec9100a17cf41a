''' <summary>
''' Tests the form demo pages. They check the default page's prefilled fields and boxes, and the
''' validation page, which rejects a post with an empty required field and redirects once the fields
''' are filled.
''' </summary>
<Collection("Sites")>
Public Class WebFormDemoTests

    Private ReadOnly Server As SiteServer

    Public Sub New(ByVal server As SiteServer)
        Me.Server = server
    End Sub

    <Fact>
    Public Sub DefaultPageFillsTheSampleValues()
        Dim page As String = New Browser(Server).Page("/WebFormDemo/default.aspx")

        Assert.Matches("id=""firstname""[^>]*value=""Fred""", page)
        Assert.Matches("id=""lastname""[^>]*value=""Flintstone""", page)
        Assert.Matches("id=""male""[^>]*checked", page)
        Assert.DoesNotMatch("id=""female""[^>]*checked", page)
        Assert.Matches("id=""Construction""[^>]*checked", page)
        Assert.Matches("id=""Bowling""[^>]*checked", page)
        Assert.DoesNotMatch("id=""Quilting""[^>]*checked", page)
        Assert.DoesNotMatch("id=""Reading""[^>]*checked", page)
    End Sub

    <Fact>
    Public Sub ValidationStaysOnAnEmptyFieldAndRedirectsWhenComplete()
        Dim browser As New Browser(Server)
        Dim form As String = browser.Page("/WebFormDemo/validation.aspx")

        ' Only the city is empty, so its message must show and the zip's must not, and the page
        ' answers 200 instead of redirecting.
        Dim missing As String = Browser.Text(browser.PostBack("/WebFormDemo/validation.aspx", form,
            "txtFirstName", "Fred", "txtLastName", "Flintstone", "txtAddress", "1 Rock Road",
            "txtCity", "", "ddlState", "OH", "txtZip", "45201", "cmdSubmit", "Submit"))
        Assert.Contains("City is required", missing)
        Assert.DoesNotContain("Zip code is required", missing)

        ' This posts again from the first form's hidden fields, not the error page's, now with the
        ' city filled in.
        Dim complete As HttpResponseMessage = browser.PostBack("/WebFormDemo/validation.aspx", form,
            "txtFirstName", "Fred", "txtLastName", "Flintstone", "txtAddress", "1 Rock Road",
            "txtCity", "Bedrock", "ddlState", "OH", "txtZip", "45201", "cmdSubmit", "Submit")
        ' A complete post ends in a 302 to validation2.aspx, which then shows its acceptance text.
        Assert.Equal("/WebFormDemo/validation2.aspx", Browser.RedirectPath(complete))
        Assert.Contains("accepted", browser.Page("/WebFormDemo/validation2.aspx"))
    End Sub

End Class
