Imports System.Windows.Forms
Imports System.Xml
Imports Xunit

''' <summary>Drives Form1 through its own controls against the SQL Server stand-in, from the test
''' output folder, which holds MappingSchema.xml.</summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so every test starts
    ''' from a freshly loaded form.
    ''' </summary>
    Private ReadOnly form As New Form1()

    Shared Sub New()
        SqlServer.SqlServer.Start()
    End Sub

    Public Sub New()
        ' Showing the form raises Load.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Searches nested controls too, so names inside tab pages are found; an unknown name indexes
    ''' an empty array and throws, failing the test.
    ''' </summary>
    Private Function Find(Of T As Control)(ByVal name As String) As T
        Return form.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Selects the tab, clicks its Go button, which must lie on the page, and returns the
    ''' status bar's text.</summary>
    Private Function Go(ByVal tab As Integer, ByVal button As String) As String
        Find(Of TabControl)("tabStrip").SelectedIndex = tab
        Dim goButton As Button = Find(Of Button)(button)
        ' Bounds and ClientRectangle are both in the parent's coordinates, so this fails when the
        ' layout leaves the button partly outside its page.
        Assert.True(goButton.Parent.ClientRectangle.Contains(goButton.Bounds))
        goButton.PerformClick()
        Return Find(Of StatusBar)("appStatusBar").Text
    End Function

    Private Function Column(ByVal grid As String, ByVal name As String) As String()
        ' Assumes the grid is bound straight to a DataTable; CStr throws on a DBNull cell.
        Dim table As DataTable = Find(Of DataGrid)(grid).DataSource
        Return table.Rows.Cast(Of DataRow)().Select(Function(row) CStr(row(name))).ToArray()
    End Function

    <Fact>
    Public Sub LoadListsEveryCustomerByContactName()
        Dim list As ComboBox = Find(Of ComboBox)("ClientSide_CustomersList")
        ' The seed holds five customers; the list shows contact names and yields customer IDs, so
        ' the first entry reads Maria Anders and gives ALFKI.
        Assert.Equal(5, list.Items.Count)
        Assert.Equal("Maria Anders", list.Text)
        Assert.Equal("ALFKI", list.SelectedValue)
    End Sub

    <Fact>
    Public Sub QueryShowsEmployeesOrSavesThemToSampleXml()
        Assert.Equal("Saved to table: employees", Go(0, "Query_ButtonGo"))
        Assert.Equal({"Nancy", "Andrew", "Janet", "Margaret", "Steven", "Michael"}, Column("Query_DataGrid", "firstName"))

        ' With saving on, the same result goes to sample.xml in the working folder and the grid is
        ' left unbound.
        Find(Of CheckBox)("Query_SaveToFile").Checked = True
        Assert.Equal("Saved to file: sample.xml", Go(0, "Query_ButtonGo"))
        Assert.Null(Find(Of DataGrid)("Query_DataGrid").DataSource)
        Dim saved As New XmlDocument()
        saved.Load("sample.xml")
        Assert.Equal("Northwind", saved.DocumentElement.Name)
        Assert.Equal(6, saved.SelectNodes("/Northwind/employees").Count)
    End Sub

    <Fact>
    Public Sub QueryThatTheServerRejectsShowsItsMessage()
        Find(Of TextBox)("Query_CommandText").Text = "SELECT salary FROM employees FOR XML AUTO"
        Assert.Contains("no such column: salary", Go(0, "Query_ButtonGo"))
    End Sub

    <Fact>
    Public Sub XPathShowsOnlyEmployeesAboveThree()
        Assert.Equal("Saved to table: Emp", Go(1, "QueryXPath_ButtonGo"))
        ' SqlXmlCommand fetches every employee and then keeps only those that the XPath predicate
        ' selects.
        Assert.Equal({"4", "5", "6"}, Column("QueryXPath_DataGrid", "EmployeeID"))
    End Sub

    <Fact>
    Public Sub XPathOnAnElementThatTheSchemaLacksShowsTheMessage()
        Find(Of TextBox)("QueryXPath_CommandText").Text = "Dept[@DeptID > 1]"
        ' The element name appears in quotes in the XmlException that SqlXmlCommand throws when
        ' the schema lacks it.
        Assert.Contains("'Dept'", Go(1, "QueryXPath_ButtonGo"))
    End Sub

    <Fact>
    Public Sub ClientSideShowsTheOrdersOfThePickedCustomer()
        Find(Of ComboBox)("ClientSide_CustomersList").SelectedValue = "ANATR"
        Assert.Equal("2 order(s) found for Ana Trujillo  (ANATR)", Go(2, "ClientSide_ButtonGo"))
        Assert.Equal({"10308", "10625"}, Column("ClientSide_DataGrid", "orderid"))

        Find(Of ComboBox)("ClientSide_CustomersList").SelectedValue = "BERGS"
        Assert.Equal("0 order(s) found for Christina Berglund  (BERGS)", Go(2, "ClientSide_ButtonGo"))
        ' A customer with no orders still leaves an empty DataTable bound, so Column returns an
        ' empty array rather than throwing.
        Assert.Empty(Column("ClientSide_DataGrid", "orderid"))
    End Sub

    <Fact>
    Public Sub SelectingATabNamesItInTheStatusBar()
        ' Setting SelectedIndex alone raises the change event that updates the status bar; no
        ' click is needed.
        Find(Of TabControl)("tabStrip").SelectedIndex = 2
        Assert.Equal("Working on ""Client-side Formatting""", Find(Of StatusBar)("appStatusBar").Text)
    End Sub

End Class
