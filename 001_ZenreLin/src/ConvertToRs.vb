Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Xsl

Public Class ConvertToRs

    ''' <summary>
    ''' Writes the first table of ds to outputfile as an ADO XML rowset: a root element with
    ''' namespaces, then the s:Schema block built from the columns, then rows produced by an XSLT
    ''' and copied in by HackADOXML. Returns 1 on success; on any exception it closes the file and
    ''' raises error 100 carrying the exception text, so callers never get another return value.
    ''' </summary>
    Friend Function GetADORS(ByVal ds As System.Data.DataSet, ByVal outputfile As String) As Long
        Dim output As XmlTextWriter = Nothing
        Try
            'Create a new empty textstream and a converted stream
            Dim tstr As MemoryStream
            output = New XmlTextWriter(outputfile, System.Text.Encoding.Default)

            'Write -  NameSpaces, Schema , and data'
            WriteADONamespaces(output)
            ' Must run before TransformData, because WriteSchema switches every column to
            ' attribute mapping, which makes WriteXml emit each column as an attribute that later
            ' ends up on z:row.
            WriteSchemaElement(ds, output)
            tstr = New MemoryStream
            tstr = TransformData(ds)
            ' Besides copying the rows, HackADOXML closes the root element opened by
            ' WriteADONamespaces, so nothing else here ends it.
            HackADOXML(output, tstr)

            'Dispose and flush'
            output.Flush()
            output.Close()
            'Return one on sucessful completation'
            Return 1
        Catch ex As Exception
            If output IsNot Nothing Then output.Close()
            Err.Raise(100, ex.Source, ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Opens the root "xml" element and declares the s, dt, rs and z prefixes used by all later
    ''' elements; the element stays open until HackADOXML ends it.
    ''' </summary>
    Private Sub WriteADONamespaces(ByRef writer As XmlTextWriter)
        writer.WriteStartElement("", "xml", "")
        writer.WriteAttributeString("xmlns", "s", Nothing, "uuid:BDC6E3F0-6DA3-11d1-A2A3-00AA00C14882")
        writer.WriteAttributeString("xmlns", "dt", Nothing, "uuid:C2F41010-65B3-11d1-A29F-00AA00C14882")
        writer.WriteAttributeString("xmlns", "rs", Nothing, "urn:schemas-microsoft-com:rowset")
        writer.WriteAttributeString("xmlns", "z", Nothing, "#RowsetSchema")
        writer.Flush()
    End Sub

    ''' <summary>
    ''' Emits s:Schema containing one s:ElementType named row, whose attribute types come from
    ''' WriteSchema; both are closed with full end tags.
    ''' </summary>
    Private Sub WriteSchemaElement(ByVal ds As System.Data.DataSet, ByRef writer As XmlTextWriter)
        writer.WriteStartElement("s", "Schema", "uuid:BDC6E3F0-6DA3-11d1-A2A3-00AA00C14882") '<s:schema>
        writer.WriteAttributeString("id", "RowsetSchema")
        writer.WriteStartElement("s", "ElementType", "uuid:BDC6E3F0-6DA3-11d1-A2A3-00AA00C14882") '<s:elementType>
        writer.WriteAttributeString("name", "", "row")
        writer.WriteAttributeString("content", "", "eltOnly")
        writer.WriteAttributeString("rs", "updatable", "urn:schemas-microsoft-com:rowset", "true")
        WriteSchema(ds, writer)
        writer.WriteFullEndElement()
        writer.WriteFullEndElement()
        writer.Flush()

    End Sub

    ''' <summary>
    ''' Only Tables(0) is described, and rs:number counts from 1 in column order, so three columns
    ''' get 1, 2 and 3. Setting ColumnMapping here changes the caller's DataSet, which TransformData
    ''' relies on.
    ''' </summary>
    Private Sub WriteSchema(ByVal ds As System.Data.DataSet, ByRef writer As XmlTextWriter)
        Dim cn As System.Data.DataColumn
        Dim i As Integer = 1
        For Each cn In ds.Tables(0).Columns
            cn.ColumnMapping = System.Data.MappingType.Attribute
            writer.WriteStartElement("s", "AttributeType", "uuid:BDC6E3F0-6DA3-11d1-A2A3-00AA00C14882") '<s:attributeType>
            writer.WriteAttributeString("name", "", cn.ToString())
            writer.WriteAttributeString("rs", "number", "urn:schemas-microsoft-com:rowset", i.ToString())
            writer.WriteAttributeString("rs", "keycolumn", "urn:schemas-microsoft-com:rowset", cn.Unique.ToString())
            writer.WriteAttributeString("rs", "autoincrement", "urn:schemas-microsoft-com:rowset", cn.AutoIncrement.ToString())
            writer.WriteStartElement("s", "datatype", "uuid:BDC6E3F0-6DA3-11d1-A2A3-00AA00C14882") '<s:datatype>
            writer.WriteAttributeString("dt", "type", "uuid:C2F41010-65B3-11d1-A29F-00AA00C14882", GetDatatype(cn.DataType.ToString()))
            writer.WriteAttributeString("dt", "maxlength", "uuid:C2F41010-65B3-11d1-A29F-00AA00C14882", cn.MaxLength.ToString())
            writer.WriteAttributeString("rs", "maybenull", "urn:schemas-microsoft-com:rowset", cn.AllowDBNull.ToString())
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.Flush()
            i = i + 1
        Next
        cn = Nothing

    End Sub

    ''' <summary>
    ''' Only Int32 and DateTime are translated; any other type name, e.g. "System.String", is
    ''' written unchanged.
    ''' </summary>
    Private Function GetDatatype(ByVal dtype As String) As String

        Select Case dtype
            Case "System.Int32"
                Return "int"
            Case "System.DateTime"
                Return "dateTime"
            Case Else
                Return dtype
        End Select

    End Function

    ''' <summary>
    ''' Serialises ds without schema, runs the XSLT held in the Schema resource over it with the
    ''' first table's name as the tablename parameter, and returns the output stream still
    ''' positioned at its end.
    ''' </summary>
    Private Function TransformData(ByVal ds As System.Data.DataSet) As MemoryStream
        Dim xsltproc As New XslCompiledTransform()

        Dim doc As XPathDocument
        Dim nav As XPathNavigator
        Dim args As XsltArgumentList
        Dim tableData As New MemoryStream()
        Dim xmlStream As New MemoryStream()
        ds.WriteXml(xmlStream, XmlWriteMode.IgnoreSchema)
        xmlStream.Position = 0
        Dim xslt As XmlReader = XmlReader.Create(New StringReader(My.Resources.Schema))
        xsltproc.Load(xslt)
        Dim xmlData As New XmlTextReader(xmlStream)
        doc = New XPathDocument(xmlData)
        nav = doc.CreateNavigator()
        args = New XsltArgumentList
        args.AddParam("tablename", "", ds.Tables(0).TableName)
        xsltproc.Transform(nav, args, tableData)
        xmlStream = Nothing
        xsltproc = Nothing
        doc = Nothing
        nav = Nothing

        Return tableData

    End Function


    Private Sub HackADOXML(ByRef wrt As XmlTextWriter, ByVal ADOXmlStream As System.IO.MemoryStream)

        ' The transform leaves the stream positioned after its output, so it must be rewound
        ' before it can be read.
        ADOXmlStream.Position = 0

        Dim tempRdr As New XmlTextReader(ADOXmlStream)
        Dim newStream As New MemoryStream()

        tempRdr.MoveToContent()
        'For every node.
        Do While tempRdr.ReadState <> ReadState.EndOfFile
            ' If the transform produced an s:Schema subtree, the whole subtree is copied
            ' unchanged.
            If tempRdr.Name = "s:Schema" Then
                wrt.WriteNode(tempRdr, False)
                wrt.Flush()
            ElseIf tempRdr.Name = "z:row" And tempRdr.NodeType = Xml.XmlNodeType.Element Then
                wrt.WriteStartElement("z", "row", "#RowsetSchema")
                tempRdr.MoveToFirstAttribute()
                wrt.WriteAttributes(tempRdr, False)
                wrt.WriteEndElement()
                wrt.Flush()
            ElseIf tempRdr.Name = "z:row" And tempRdr.NodeType = Xml.XmlNodeType.EndElement Then
                wrt.WriteEndElement()
                wrt.Flush()
            ElseIf tempRdr.Name = "rs:data" And tempRdr.NodeType = Xml.XmlNodeType.Element Then
                wrt.WriteStartElement("rs", "data", "urn:schemas-microsoft-com:rowset")
            ElseIf tempRdr.Name = "rs:data" And tempRdr.NodeType = Xml.XmlNodeType.EndElement Then
                wrt.WriteEndElement()
                wrt.Flush()
            End If
            tempRdr.Read()
        Loop

        ' Closes the root xml element opened in WriteADONamespaces.
        wrt.WriteEndElement()
        wrt.Flush()

    End Sub

End Class
