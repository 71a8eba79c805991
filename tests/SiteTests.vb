Imports System.Collections.Specialized
Imports System.Net
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' Uses the started site over HTTP as a browser does: a postback sends the page's own hidden fields
''' with the view chosen in the combo box.
''' </summary>
Public Class SiteTests

    ''' <summary>
    ''' Read once and shared by Open and PostBack; when SITE_ADDRESS is unset, the tests use the
    ''' site on port 8080.
    ''' </summary>
    Private Shared ReadOnly Address As String = If(Environment.GetEnvironmentVariable("SITE_ADDRESS"), "http://127.0.0.1:8080/default.aspx")

    ''' <summary>
    ''' Assert.Equal compares these with the page's option texts in sequence, so both their order
    ''' and their count must match the combo box.
    ''' </summary>
    Private Shared ReadOnly ViewTexts As String() = {
        "Alphabetical list of product", "Category Sales for 1997", "Current Product list",
        "Customer and Suppliers by City", "Invoices", "Order Details Extended", "Order Subtotal", "Orders Qry",
        "Product Sales for 1997", "Products Above Average Price", "Products by Category", "Quarterly Order",
        "Sales Totals by Amount", "Sales by Category", "Summary of Sales by Quarter", "Summary of Sales by Year"}

    Private Shared Function Open() As String
        Using client As New WebClient()
            Return client.DownloadString(Address)
        End Using
    End Function

    ''' <summary>
    ''' Every postback starts from a fetched page: its hidden inputs carry the server's state back.
    ''' The target, argument and combo value then override any hidden field with the same name.
    ''' </summary>
    Private Shared Function PostBack(ByVal page As String, ByVal target As String, ByVal argument As String, ByVal view As String) As String
        Dim form As New NameValueCollection()
        ' Only hidden inputs whose attributes appear in exactly this order (type, name, id, value)
        ' are copied.
        For Each hidden As Match In Regex.Matches(page, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
            ' Values are HTML-encoded in the markup; they are decoded here because UploadValues
            ' URL-encodes them again.
            form(hidden.Groups(1).Value) = WebUtility.HtmlDecode(hidden.Groups(2).Value)
        Next
        ' In ASP.NET Web Forms, __EVENTTARGET names the control that raised the postback, and
        ' __EVENTARGUMENT carries its argument.
        form("__EVENTTARGET") = target
        form("__EVENTARGUMENT") = argument
        form("Views1$RadComboBox1") = view
        Using client As New WebClient()
            ' UploadValues posts the fields as form-urlencoded data; the response bytes are read
            ' as UTF-8.
            Return Text.Encoding.UTF8.GetString(client.UploadValues(Address, form))
        End Using
    End Function

    Private Shared Function Choose(ByVal page As String, ByVal view As String) As String
        Return PostBack(page, "Views1$RadComboBox1", "", view)
    End Function

    Private Shared Function GoToPage(ByVal page As String, ByVal number As Integer) As String
        ' The combo value is resent as the page's current selection, so paging stays in the same
        ' view; page 2 becomes the argument "Page$2".
        Return PostBack(page, "Views1$RadGrid1", "Page$" & number, SelectedView(page))
    End Function

    Private Shared Function SelectedView(ByVal page As String) As String
        ' If no option is selected, the failed match's group value is an empty string.
        Return Regex.Match(page, "<option selected=""selected"" value=""([^""]+)""").Groups(1).Value
    End Function

    Private Shared Function Matches(ByVal text As String, ByVal pattern As String) As String()
        ' Each pattern passed here must have a first capture group; that group's decoded text is
        ' returned for each match, in document order.
        Return Regex.Matches(text, pattern).Cast(Of Match)().Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToArray()
    End Function

    ''' <summary>
    ''' The grid's data rows, each as its cells' texts joined by "|"; the pager's cells hold links.
    ''' </summary>
    Private Shared Function Rows(ByVal page As String) As String()
        ' A cell containing any tag fails [^<]*, so pager rows are dropped;
        ' <tr><td>1</td><td>Chai</td></tr> yields "1|Chai".
        Return Matches(page, "<tr>\s*((?:<td>[^<]*</td>)+)\s*</tr>").Select(Function(row) String.Join("|", Matches(row, "<td>([^<]*)</td>"))).ToArray()
    End Function

    <Fact>
    Public Sub OpeningThePageListsTheViewsAndShowsTheFirst()
        Dim page As String = Open()
        Assert.Equal(ViewTexts, Matches(page, "<option[^>]*>([^<]*)</option>"))
        Assert.Equal("AlphabeticalListOfProduct", SelectedView(page))
        Assert.Equal({"3|Aniseed Syrup|Condiments|12 - 550 ml bottles|10|13", "4|Cajun Seasoning|Condiments|48 - 6 oz jars|22|53",
                      "1|Chai|Beverages|10 boxes x 20 bags|18|39", "2|Chang|Beverages|24 - 12 oz bottles|19|17",
                      "8|Mascarpone|Dairy Products|24 - 200 g pkgs.|32|9", "9|Raclette|Dairy Products|12 - 250 g pkgs.|55|79",
                      "7|Scones|Confections|24 pkgs. x 4 pieces|10|3", "6|Teatime Biscuits|Confections|10 boxes x 12 pieces|9.2|25"}, Rows(page))
        ' All eight rows fit on one page, so the markup has no pager argument.
        Assert.DoesNotContain("Page$", page)
    End Sub

    ''' <summary>
    ''' Runs a one-line bash script and fails the test if it fails.
    ''' </summary>
    Private Shared Sub Bash(ByVal script As String)
        ' With no arguments, bash reads its commands from the redirected standard input.
        Using shell As Process = Process.Start(New ProcessStartInfo("bash") With {.UseShellExecute = False, .RedirectStandardInput = True})
            shell.StandardInput.WriteLine(script)
            ' Closing standard input sends end-of-file, so bash exits after the script; otherwise
            ' WaitForExit would wait indefinitely.
            shell.StandardInput.Close()
            shell.WaitForExit()
            Assert.Equal(0, shell.ExitCode)
        End Using
    End Sub

    ''' <summary>
    ''' The start writes its folder's path into nginx's configuration; a space in that path must not stop it.
    ''' </summary>
    <Fact>
    Public Sub TheStartServesThePageFromAFolderWhoseNameHasASpace()
        ' Three ".." steps from the assembly file: /repo/tests/bin/x.dll becomes /repo.
        Dim root As String = IO.Path.GetFullPath(IO.Path.Combine(New Uri(GetType(SiteTests).Assembly.CodeBase).LocalPath, "..", "..", ".."))
        Dim copy As String = IO.Path.Combine(IO.Path.GetTempPath(), "site copy")
        Try
            ' The single quotes keep each path with a space as one bash word. The copy leaves out
            ' .git, .run, bin, obj and database files. Ports 8081 and 9001 keep this instance
            ' apart from the site on 8080.
            Bash(String.Format("rm -rf '{1}' && mkdir '{1}' && tar -C '{0}' --exclude=.git --exclude=.run --exclude=bin --exclude=obj --exclude='*.db' -c . | tar -x -C '{1}' && PORT=8081 FASTCGI_PORT=9001 '{1}/site.sh' start", root, copy))
            Using client As New WebClient()
                Assert.Equal(ViewTexts, Matches(client.DownloadString("http://127.0.0.1:8081/default.aspx"), "<option[^>]*>([^<]*)</option>"))
            End Using
        Finally
            ' ";" runs the removal even when the stop fails; Bash then checks only the exit code
            ' of rm.
            Bash(String.Format("'{0}/site.sh' stop; rm -rf '{0}'", copy))
        End Try
    End Sub

    <Fact>
    Public Sub ChoosingAViewShowsTheRowsTheDatabaseComputes()
        Dim page As String = Choose(Open(), "CategorySalesFor1997")
        Assert.Equal("CategorySalesFor1997", SelectedView(page))
        Assert.Equal(ViewTexts, Matches(page, "<option[^>]*>([^<]*)</option>"))
        Assert.Equal({"Beverages|1660", "Condiments|245.4", "Confections|319", "Dairy Products|5902"}, Rows(page))
        ' Each Choose call posts back from the same CategorySalesFor1997 page, not from the
        ' previous result.
        Assert.Equal({"Raclette|55", "Mascarpone|32", "Cajun Seasoning|22"}, Rows(Choose(page, "ProductsAboveAveragePrice")))
        Assert.Equal({"1996|2|2598", "1997|5|8126.4", "1998|1|890.8"}, Rows(Choose(page, "SummaryOfSalesByYear")))
        ' Every option value must select itself and produce at least one data row.
        For Each view As String In Matches(page, "<option[^>]*value=""([^""]+)""")
            Dim chosen As String = Choose(page, view)
            Assert.Equal(view, SelectedView(chosen))
            Assert.NotEmpty(Rows(chosen))
        Next
    End Sub

    <Fact>
    Public Sub PagingShowsTheNextRowsAndAnotherViewStartsAtPageOne()
        ' This view spans two pages: ten rows with a Page$2 link, then eight rows.
        Dim first As String = Choose(Open(), "OrderDetailsExtended")
        Assert.Equal(10, Rows(first).Length)
        Assert.Contains("Page$2", first)
        Dim second As String() = Rows(GoToPage(first, 2))
        Assert.Equal(8, second.Length)
        Assert.Equal("10253|2|Chang|19|30|0|570", second(0))
        ' Choosing a view after moving to page 2 shows that view's first page: ten rows, starting
        ' with order 10248.
        Dim other As String = Choose(GoToPage(first, 2), "Invoice")
        Assert.Equal(10, Rows(other).Length)
        Assert.StartsWith("10248|Alfreds Futterkiste|", Rows(other)(0))
    End Sub

End Class
