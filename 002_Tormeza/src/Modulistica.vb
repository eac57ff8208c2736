''' <summary>
''' Represents one row of the Modulistica table (code, description, document and worker values) and
''' offers read access only. ListaModulistica returns every row and DettaglioModulistica returns one
''' by ModuCod, both building objects through CaricaModulistica. Unlike the other table classes
''' here, it does not inherit Master and has no insert, update or delete routine.
''' </summary>
Public Class Modulistica
    Private cod As Integer = -1
    Private descr As String = ""
    Private fl As String = ""
    Private lavo As String = ""

    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(v As Integer)
            cod = v
        End Set
    End Property

    Public Property Descrizione() As String
        Get
            Return descr
        End Get
        Set(v As String)
            descr = v
        End Set
    End Property

    Public Property File() As String
        Get
            Return fl
        End Get
        Set(v As String)
            fl = v
        End Set
    End Property

    Public Property Lavoratore() As String
        Get
            Return lavo
        End Get
        Set(v As String)
            lavo = v
        End Set
    End Property

    Public Shared Function ListaModulistica(ByRef dbCon As OleDb.OleDbConnection) As List(Of Modulistica)
        Dim lista As New List(Of Modulistica)
        Dim query As String = "SELECT * FROM Modulistica"
        Dim command As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = command.ExecuteReader
        While (reader.Read())
            lista.Add(CaricaModulistica(reader))
        End While
        reader.Close()
        command.Dispose()
        Return lista
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has this ModuCod; if several matched, the last one read is kept.
    ''' </summary>
    Public Shared Function DettaglioModulistica(codModu As Integer, ByRef dbCon As OleDb.OleDbConnection) As Modulistica
        Dim modu As Modulistica = Nothing
        Dim query As String = "SELECT * FROM Modulistica WHERE ModuCod = " & codModu
        Dim command As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = command.ExecuteReader()
        While (reader.Read())
            modu = CaricaModulistica(reader)
        End While
        reader.Close()
        command.Dispose()
        Return modu
    End Function

    ''' <summary>
    ''' Columns are read by name, and a DBNull leaves the default: -1 for Codice and an empty string
    ''' for the others. Each non-null value converts implicitly from Object to the property type, so
    ''' a mismatched column type throws here.
    ''' </summary>
    Private Shared Function CaricaModulistica(reader As OleDb.OleDbDataReader) As Modulistica
        Dim modu As New Modulistica
        With reader
            If reader("ModuCod") IsNot DBNull.Value Then
                modu.Codice = reader("ModuCod")
            End If
            If reader("ModuDescr") IsNot DBNull.Value Then
                modu.Descrizione = reader("ModuDescr")
            End If
            If reader("ModuDoc") IsNot DBNull.Value Then
                modu.File = reader("ModuDoc")
            End If
            If reader("ModuLav") IsNot DBNull.Value Then
                modu.Lavoratore = reader("ModuLav")
            End If
        End With
        Return modu
    End Function


End Class
