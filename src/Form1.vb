Imports System.IO
Imports System.Xml
Imports System.Data.SqlClient
Imports Microsoft.Data.SqlXml

''' <summary>
''' Each of the three tabs runs a query through SqlXmlCommand and either saves the XML to sample.xml
''' or binds its first inferred table to a grid.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ' Mono scales the form to its own font and then moves the right-anchored Go buttons off
        ' their tab pages; the designed sizes fit.
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.None

    End Sub

    ''' <summary>
    ''' This is an OLE DB style string for SqlXmlCommand. LoadCustomers uses its own string because
    ''' SqlClient rejects the PROVIDER keyword.
    ''' </summary>
    Private Const NwConnectionString As String = "PROVIDER=sqloledb;SERVER=localhost;DATABASE=Northwind;UID=sa;"

    ''' <summary>
    ''' Copies the whole stream into sample.xml in the working directory, replaces any earlier file,
    ''' and closes the stream.
    ''' </summary>
    Private Sub SaveToSampleXml(ByVal stm As Stream)

        Dim rdr As StreamReader
        Dim wtr As StreamWriter

        rdr = New StreamReader(stm)
        wtr = New StreamWriter("sample.xml")

        wtr.Write(rdr.ReadToEnd())
        wtr.Close()
        rdr.Close()

    End Sub

    ''' <summary>
    ''' ReadXml needs one root element, which the RootTag set by every caller wraps around the FOR
    ''' XML fragment. Callers read Tables(0), so the XML must yield at least one table.
    ''' </summary>
    Private Function SaveToDataSet(ByVal stm As Stream) As DataSet

        SaveToDataSet = New DataSet()
        SaveToDataSet.ReadXml(stm)
        stm.Close()
    End Function

    Private Function LoadCustomers() As DataTable

        Dim sCustomersSQL As String = _
            "SELECT CustomerID, ContactName FROM customers"
        Dim strConn As String = "DATABASE=northwind;" & _
            "UID=sa;SERVER=localhost;"

        ' Create and fill data adapter and a dataset to hold the
        ' Customer table data.
        Dim adapter As New SqlDataAdapter(sCustomersSQL, strConn)
        LoadCustomers = New DataTable()
        ' Fill opens and closes the connection itself.
        adapter.Fill(LoadCustomers)

    End Function

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Initialize the user interface to some default values
        Query_ConnectionString.Text = NwConnectionString
        ' With execute-to-stream you need to specify a root tag for your XML document
        Query_CommandText.Text = "SELECT firstName, lastName, hiredate FROM employees FOR XML AUTO"

        QueryXPath_ConnectionString.Text = NwConnectionString
        QueryXPath_CommandText.Text = "Emp[@EmployeeID >3]"

        ' Load the customer combo box with data; without a server the form still opens and shows why.
        Try
            ClientSide_CustomersList.DataSource = LoadCustomers()
        Catch ex As Exception
            appStatusBar.Text = ex.Message
        End Try
        ' ValueMember makes SelectedValue the CustomerID that ClientSide_ButtonGo_Click passes as
        ' the query parameter.
        ClientSide_CustomersList.DisplayMember = "ContactName"
        ClientSide_CustomersList.ValueMember = "CustomerID"

    End Sub

    Private Sub QueryXPath_ButtonGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QueryXPath_ButtonGo.Click

        Dim cmd As New SqlXmlCommand(QueryXPath_ConnectionString.Text)
        cmd.CommandText = QueryXPath_CommandText.Text
        cmd.CommandType = SqlXmlCommandType.XPath
        ' The XPath names elements defined in this mapping schema, such as Emp, not tables. The
        ' relative path resolves against the working directory.
        cmd.SchemaPath = "MappingSchema.xml"
        ' Specify that the XML result will include <Northwind></Northwind> as root node
        cmd.RootTag = "Northwind"

        appStatusBar.Text = "Fetching data..."

        ' Failures show in the status bar.
        Try
            Dim stm As Stream
            Dim ds As DataSet

            ' Execute the command. We don't need to call ExecuteXMLReader since
            ' there are no output parameters in the command
            stm = cmd.ExecuteStream()


            ' Dispay the results

            If QueryXPath_SaveToFile.Checked Then
                ' Dimiss datagrid and display
                QueryXPath_DataGrid.DataSource = Nothing
                SaveToSampleXml(stm)
                appStatusBar.Text = "Saved to file: sample.xml"
            Else
                ' Load into a dataset and represent
                ds = SaveToDataSet(stm)

                ' Dispay data
                QueryXPath_DataGrid.DataSource = ds.Tables(0)
                ' TableName is the inferred element name, for example Emp for the default query.
                appStatusBar.Text = "Saved to table: " & ds.Tables(0).TableName
            End If

        Catch ex As Exception

            appStatusBar.Text = ex.Message
        End Try

    End Sub

    Private Sub Query_ButtonGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Query_ButtonGo.Click


        Dim cmd As New SqlXmlCommand(Query_ConnectionString.Text)
        cmd.CommandText = Query_CommandText.Text
        cmd.CommandType = SqlXmlCommandType.Sql
        ' Specify that the XML result will include <Northwind></Northwind> as root node
        cmd.RootTag = "Northwind"

        appStatusBar.Text = "Fetching data..."
        ' The stream is read by exactly one branch below, so the result is either saved or shown,
        ' never both.
        Try
            Dim stm As Stream = cmd.ExecuteStream()

            ' Dispay the results

            If Query_SaveToFile.Checked Then
                ' Dimiss datagrid and display
                Query_DataGrid.DataSource = Nothing
                SaveToSampleXml(stm)
                appStatusBar.Text = "Saved to file: sample.xml"
            Else

                Dim ds As DataSet = SaveToDataSet(stm)

                ' Dispay data
                Query_DataGrid.DataSource = ds.Tables(0)
                appStatusBar.Text = "Saved to table: " & ds.Tables(0).TableName
            End If
        Catch ex As Exception

            appStatusBar.Text = ex.Message
        End Try

    End Sub

    Private Sub ClientSide_ButtonGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientSide_ButtonGo.Click

        Dim cmd As New SqlXmlCommand(NwConnectionString)
        ' Tell SQLXML to execute the command and return the XML data on the client side instead
        ' of the server. 
        cmd.ClientSideXml = True
        ' Execute a query
        cmd.CommandType = SqlXmlCommandType.Sql
        ' The single ? is filled by the parameter created below, which takes the CustomerID picked
        ' in the list.
        cmd.CommandText = "SELECT orderid, orderdate FROM orders WHERE customerid=? FOR XML AUTO"
        ' Specify that the XML result will include <Northwind></Northwind> as root node
        cmd.RootTag = "Northwind"

        Dim param As SqlXmlParameter = cmd.CreateParameter()
        ' SelectedValue is Nothing when the list is empty or nothing is selected.
        param.Value = ClientSide_CustomersList.SelectedValue
        Dim CustomerName As String = ClientSide_CustomersList.Text

        appStatusBar.Text = "Fetching data for customer: " & param.Value


        Try
            Dim stm As Stream = cmd.ExecuteStream()

            ' Dispay the results

            If ClientSide_SaveToFile.Checked Then
                ClientSide_DataGrid.DataSource = Nothing
                SaveToSampleXml(stm)
                appStatusBar.Text = "Saved to file: sample.xml"
            Else

                Dim ds As DataSet
                ' Throw data in a DataSet here. Note that you can manipulate the data in the stream
                ' just like any other stream since in this case the XML data is on the client side.
                ds = New DataSet()
                ds.ReadXml(stm)
                stm.Close()
                ' A customer without orders gives only the root element, from which ReadXml infers no
                ' table, so an empty one stands for the orders.
                If ds.Tables.Count = 0 Then ds.Tables.Add("orders")

                ClientSide_DataGrid.DataSource = ds.Tables(0)
                appStatusBar.Text = ds.Tables(0).Rows.Count & " order(s) found for " & CustomerName & "  (" & param.Value & ")"
            End If
        Catch ex As Exception

            appStatusBar.Text = ex.Message
        End Try

    End Sub


    Private Sub tabStrip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabStrip.SelectedIndexChanged

        appStatusBar.Text = "Working on """ & tabStrip.SelectedTab.Text & """"
    End Sub

End Class
