''' <summary>
''' Uses the site that ./test starts as a browser does: a GET, then posts of the form with its hidden fields.
''' </summary>
Public Class SiteTests
    ''' <summary>
    ''' Expected items in page order; the DataGrid test puts a header "Item" before them.
    ''' </summary>
    Private ReadOnly Words() As String = {"This", "that", "and", "the", "other"}
    Private ReadOnly client As New HttpClient With {.BaseAddress = New Uri("http://127.0.0.1:8080/")}
    ''' <summary>
    ''' Shared state: Open sets both fields, Post reposts to page and replaces html, and Texts reads
    ''' html, so Open must run first.
    ''' </summary>
    Private page, html As String

    Private Sub Open(name As String)
        page = name
        ' .Result blocks until the GET completes.
        html = client.GetStringAsync(name).Result
    End Sub

    ' Posts the form back with its hidden fields and the given name, value pairs.
    Private Sub Post(ParamArray fields() As String)
        ' Collects each field whose name starts with two underscores, in name, id, value attribute
        ' order; values stay as raw HTML text, not entity-decoded.
        Dim form = Regex.Matches(html, "name=""(__\w+)"" id=""\w+"" value=""([^""]*)""").Select(Function(m) KeyValuePair.Create(m.Groups(1).Value, m.Groups(2).Value)).ToList()
        ' Arguments are read as name, value pairs, so an odd count fails at fields(i + 1).
        For i = 0 To fields.Length - 1 Step 2
            form.Add(KeyValuePair.Create(fields(i), fields(i + 1)))
        Next
        ' A non-success status throws here and fails the test.
        html = client.PostAsync(page, New FormUrlEncodedContent(form)).Result.EnsureSuccessStatusCode().Content.ReadAsStringAsync().Result
    End Sub

    ' The trimmed inner HTML of each tag inside the select or table with the given id.
    Private Function Texts(id As String, tag As String) As String()
        ' The lazy match stops at the first closing select or table after the id; a missing id
        ' gives an empty string and so an empty array.
        Dim element = Regex.Match(html, "id=""" & id & """.*?</(select|table)>", RegexOptions.Singleline).Value
        Return Regex.Matches(element, "<" & tag & "[^>]*>(.*?)</" & tag & ">", RegexOptions.Singleline).Select(Function(m) m.Groups(1).Value.Trim()).ToArray()
    End Function

    <Fact>
    Public Sub DataBindListsTheWordsOnceAndKeepsTheChoiceAfterPostback()
        Open("DataBind.aspx")
        Assert.Equal(Words, Texts("DropDownList1", "option"))
        Post("DropDownList1", "the")
        Assert.Equal(Words, Texts("DropDownList1", "option"))
        Assert.Contains("<option selected=""selected"" value=""the"">the</option>", html)
    End Sub

    <Fact>
    Public Sub DataGridShowsARowAWordAfterPostbackToo()
        Open("DataGrid.aspx")
        Dim rows = Words.Prepend("Item").Select(Function(w) "<td>" & w & "</td>").ToArray()
        Assert.Equal(rows, Texts("DataGrid2", "tr"))
        ' With no pairs, only the hidden fields are sent: a bare postback.
        Post()
        Assert.Equal(rows, Texts("DataGrid2", "tr"))
    End Sub

    <Fact>
    Public Sub AddingEntriesFillsBothListsAndRebuildsTheTable()
        Open("WebForm1.aspx")
        For Each entry In {"a,b,,c", "Tom & Jerry, x < y", ""}
            Post("txtSource", entry, "butAdd", "Add")
        Next
        Dim entries = {"a,b,,c", "Tom &amp; Jerry, x &lt; y", ""}
        Assert.Equal(entries, Texts("ListBox1", "option"))
        Assert.Equal(entries, Texts("DropDownList1", "option"))
        ' "a,b,,c" gives four cells, one empty; " x < y" keeps its leading space.
        Assert.Equal({"<td>a</td><td>b</td><td></td><td>c</td>", "<td>Tom &amp; Jerry</td><td> x &lt; y</td>", "<td></td>"}, Texts("Table1", "tr"))
    End Sub

    <Fact>
    Public Sub TheLabelReportsTheSelectedItem()
        Open("WebForm1.aspx")
        Assert.Contains("<span id=""Label1"">No item is selected.</span>", html)
        Post("txtSource", "Tom & Jerry", "butAdd", "Add")
        ' Selects the earlier entry in ListBox1 while adding another.
        Post("ListBox1", "Tom & Jerry", "txtSource", "x", "butAdd", "Add")
        Assert.Contains("<span id=""Label1"">The selected item is: Tom &amp; Jerry</span>", html)
    End Sub
End Class
