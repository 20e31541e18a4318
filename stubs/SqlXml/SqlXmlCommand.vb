' Stand-in for SQLXML's SqlXmlCommand: runs the query through System.Data.SqlClient and formats the
' rows as XML on the client, as FOR XML AUTO does, whatever ClientSideXml says.
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml

Public Class SqlXmlCommand

    Private Const MappingNamespace As String = "urn:schemas-microsoft-com:mapping-schema"

    Private ReadOnly connectionString As String
    Private ReadOnly parameters As New List(Of SqlXmlParameter)

    Public CommandText As String
    Public CommandType As SqlXmlCommandType
    Public SchemaPath As String
    Public RootTag As String
    Public ClientSideXml As Boolean

    ''' <summary>Takes an OLE DB style string; SqlClient rejects its PROVIDER keyword.</summary>
    Public Sub New(ByVal connectionString As String)
        Me.connectionString = Regex.Replace(connectionString, "PROVIDER=[^;]*;?", "", RegexOptions.IgnoreCase)
    End Sub

    ''' <summary>Each parameter fills the next ? of the command text, in the order made.</summary>
    Public Function CreateParameter() As SqlXmlParameter
        CreateParameter = New SqlXmlParameter()
        parameters.Add(CreateParameter)
    End Function

    Public Function ExecuteStream() As Stream

        Dim doc As New XmlDocument()
        Dim root As XmlElement = doc.AppendChild(doc.CreateElement(RootTag))

        If CommandType = SqlXmlCommandType.Sql Then
            ' FOR XML AUTO names each row after the table, or its alias, in the FROM clause.
            Dim parts() As String = Regex.Replace(CommandText, "\s+FOR\s+XML\s+AUTO\b.*", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline).Split("?"c)
            Dim from As Match = Regex.Match(String.Join("?", parts), "\bFROM\s+(\w+)(?:\s+(?:AS\s+)?(?!WHERE\b|ORDER\b|GROUP\b)(\w+))?", RegexOptions.IgnoreCase)
            Dim sql As String = parts(0)
            For i As Integer = 1 To parts.Length - 1
                sql &= "@P" & i & parts(i)
            Next
            AddRows(root, sql, If(from.Groups(2).Success, from.Groups(2).Value, from.Groups(1).Value), Nothing)
        Else
            ' The XPath's first step names an element of the mapping schema: its sql:relation is the
            ' table, and each attribute's sql:field (or its own name) a column.
            Dim schema As New XmlDocument()
            schema.Load(SchemaPath)
            Dim ns As New XmlNamespaceManager(schema.NameTable)
            ns.AddNamespace("xsd", "http://www.w3.org/2001/XMLSchema")
            Dim name As String = Regex.Match(CommandText, "^\s*([\w.-]+)").Groups(1).Value
            Dim element As XmlElement = schema.SelectSingleNode("//xsd:element[@name='" & name & "']", ns)
            If element Is Nothing Then
                Throw New XmlException("The mapping schema " & SchemaPath & " has no element '" & name & "'.")
            End If
            Dim attributes As New List(Of String)
            Dim fields As New List(Of String)
            For Each attribute As XmlElement In element.SelectNodes(".//xsd:attribute", ns)
                attributes.Add(attribute.GetAttribute("name"))
                fields.Add(If(attribute.HasAttribute("field", MappingNamespace), attribute.GetAttribute("field", MappingNamespace), attribute.GetAttribute("name")))
            Next
            Dim table As String = If(element.HasAttribute("relation", MappingNamespace), element.GetAttribute("relation", MappingNamespace), name)
            AddRows(root, "SELECT " & String.Join(", ", fields) & " FROM " & table, name, attributes)
            ' System.Xml's XPath keeps only the rows that the predicates select.
            Dim selected As List(Of XmlNode) = root.SelectNodes(CommandText).Cast(Of XmlNode)().ToList()
            root.RemoveAll()
            selected.ForEach(Sub(node) root.AppendChild(node))
        End If

        Return New MemoryStream(Encoding.UTF8.GetBytes(doc.OuterXml))
    End Function

    ''' <summary>Adds one element a row, with one attribute for each non-null column, named after
    ''' the column or, where given, the name at its index.</summary>
    Private Sub AddRows(ByVal root As XmlElement, ByVal sql As String, ByVal name As String, ByVal names As List(Of String))

        Using conn As New SqlConnection(connectionString), cmd As New SqlCommand(sql, conn)
            For i As Integer = 0 To parameters.Count - 1
                cmd.Parameters.AddWithValue("@P" & (i + 1), parameters(i).Value)
            Next
            conn.Open()
            Using rdr As SqlDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    Dim row As XmlElement = root.AppendChild(root.OwnerDocument.CreateElement(name))
                    For i As Integer = 0 To rdr.FieldCount - 1
                        If Not rdr.IsDBNull(i) Then
                            row.SetAttribute(If(names Is Nothing, rdr.GetName(i), names(i)), Convert.ToString(rdr.GetValue(i), CultureInfo.InvariantCulture))
                        End If
                    Next
                End While
            End Using
        End Using
    End Sub

End Class
