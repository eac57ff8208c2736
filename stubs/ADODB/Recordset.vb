' Stand-in for ADODB (the COM Recordset of Microsoft ActiveX Data Objects, not to be had here):
' reads the ADO XML rowset files that ZenreLin's ConvertToRs writes (s:Schema with the field
' names, then one z:row under rs:data per row, its attributes being the fields).
Imports System.IO
Imports System.Xml

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
    End Enum

    Public Class Recordset

        Private righe As XmlNodeList
        Private posizione As Integer
        Private nomiCampi As New List(Of String)

        Public Sub Open(ByVal Source As Object, Optional ByVal ActiveConnection As Object = Nothing,
                        Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified,
                        Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified)
            Dim doc As New XmlDocument
            ' Lo stesso encoding con cui ConvertToRs scrive il file
            Using sr As New StreamReader(CStr(Source), System.Text.Encoding.Default)
                doc.Load(sr)
            End Using
            Dim ns As New XmlNamespaceManager(doc.NameTable)
            ns.AddNamespace("s", "uuid:BDC6E3F0-6DA3-11d1-A2A3-00AA00C14882")
            ns.AddNamespace("rs", "urn:schemas-microsoft-com:rowset")
            ns.AddNamespace("z", "#RowsetSchema")
            For Each attr As XmlElement In doc.SelectNodes("//s:Schema//s:AttributeType", ns)
                Me.nomiCampi.Add(attr.GetAttribute("name"))
            Next
            Me.righe = doc.SelectNodes("//rs:data/z:row", ns)
            Me.posizione = 0
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return Me.posizione >= Me.righe.Count
            End Get
        End Property

        ''' <summary>
        ''' ADO raises an error when MoveNext is called at EOF; this stub keeps counting, and EOF
        ''' stays True.
        ''' </summary>
        Public Sub MoveNext()
            Me.posizione += 1
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me.nomiCampi, If(Me.EOF, Nothing, CType(Me.righe(Me.posizione), XmlElement)))
            End Get
        End Property
    End Class

    Public Class RecordsetClass
        Inherits Recordset
    End Class

    Public Class Fields
        Private ReadOnly nomi As List(Of String)
        Private ReadOnly riga As XmlElement

        Friend Sub New(ByVal nomi As List(Of String), ByVal riga As XmlElement)
            Me.nomi = nomi
            Me.riga = riga
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Field
            Get
                If Not Me.nomi.Contains(name) Then
                    Throw New ArgumentException("Campo non presente nel recordset: " & name)
                End If
                If Me.riga Is Nothing Then
                    Throw New InvalidOperationException("Nessun record corrente (BOF o EOF).")
                End If
                ' Every value is the attribute's string, whatever type the schema declares; ADO
                ' converts values to the field's type.
                Return New Field(If(Me.riga.HasAttribute(name), CObj(Me.riga.GetAttribute(name)), DBNull.Value))
            End Get
        End Property
    End Class

    Public Class Field
        Public ReadOnly Property Value As Object

        Friend Sub New(ByVal value As Object)
            Me._Value = value
        End Sub
    End Class

End Namespace
