' Loads rows of the Famiglie table into Famiglia objects; there are no write methods here. A
' family can reference an equipment group through FamGruAttrCod and raw-material subgroups through
' FamSgruMaprCodGru, a text column of codes separated by semicolons. The list functions select all
' families, those with neither link, those of one equipment group, or those whose code string
' contains a given subgroup. Every row is turned into an object by CaricaFamiglia. The code of the
' family marked as "Altro" is a fixed constant exposed through a shared read-only property.
Imports System.Data.OleDb

Public Class Famiglia

#Region "Variabili e proprietà"

    Private cod As Integer
    Private descr As String
    Private codGruAttr As Integer
    ''' <summary>
    ''' Codes are kept as raw text such as "3;7;", not as a list; ListaFamiglieMateriePrime parses
    ''' it when filtering.
    ''' </summary>
    Private codSottoGruMP As String

    'Codice della famiglia "Altro"
    Private Const codAltro As Integer = 25

    ''' <summary>
    ''' -1 and "" are the same values ListaFamiglieDefault treats as having no equipment group and
    ''' no raw-material codes.
    ''' </summary>
    Sub New()
        cod = -1
        descr = ""
        codGruAttr = -1
        codSottoGruMP = ""
    End Sub

    ''' <summary>
    ''' Codice
    ''' </summary>
    Public Property Codice() As Integer
        Get
            Codice = cod
        End Get
        Set(value As Integer)
            cod = value
        End Set
    End Property

    ''' <summary>
    ''' Descrizione
    ''' </summary>
    Public Property Descrizione() As String
        Get
            Descrizione = descr
        End Get
        Set(value As String)
            descr = value
        End Set
    End Property

    ''' <summary>
    ''' Codice del gruppo a cui fa riferimento la famiglia attrezzature
    ''' </summary>
    Public Property CodiceGruppoAttrezzature() As Integer
        Get
            CodiceGruppoAttrezzature = codGruAttr
        End Get
        Set(value As Integer)
            codGruAttr = value
        End Set
    End Property

    ''' <summary>
    ''' Seguenza di codici del sottogruppo a cui fa riferimento la famiglia materie prime rischi generali separati da ;
    ''' </summary>
    Public Property CodiciSottoGruppoMateriePrime() As String
        Get
            CodiciSottoGruppoMateriePrime = codSottoGruMP
        End Get
        Set(value As String)
            codSottoGruMP = value
        End Set
    End Property

    ''' <summary>
    ''' Codice della famiglia "Altro"
    ''' </summary>
    Public Shared ReadOnly Property CodiceFamigliaAltro() As Integer
        Get
            CodiceFamigliaAltro = codAltro
        End Get
    End Property

#End Region

#Region "Metodi"

    ''' <summary>
    ''' Carica in una lista gli oggetti di tipo Famiglia (Tutti)
    ''' </summary>
    Public Shared Function ListaFamiglie(ByRef dbCon As OleDbConnection) As List(Of Famiglia)
        Dim ListaGen As New List(Of Famiglia)
        Dim obj As Famiglia
        Dim cmd As OleDbCommand
        Dim SQL As String

        ' No WHERE clause, so every family is returned, whatever its links.
        SQL = "SELECT * FROM Famiglie"
        cmd = New OleDbCommand(SQL, dbCon)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        While reader.Read
            obj = CaricaFamiglia(reader)
            ListaGen.Add(obj)
        End While
        reader.Close()
        cmd.Dispose()

        Return ListaGen
    End Function

    ''' <summary>
    ''' Carica in una lista gli oggetti di tipo Famiglia (Di default)
    ''' </summary>
    Public Shared Function ListaFamiglieDefault(ByRef dbCon As OleDbConnection) As List(Of Famiglia)
        Dim ListaGen As New List(Of Famiglia)
        Dim obj As Famiglia
        Dim cmd As OleDbCommand
        Dim SQL As String

        ' The IS NULL branch is needed because LEN of NULL is NULL, which fails the = 0 test, so
        ' families with a NULL code string would otherwise be dropped.
        SQL = "SELECT * FROM Famiglie WHERE FamGruAttrCod = -1 AND (LEN(FamSgruMaprCodGru) = 0 OR FamSgruMaprCodGru IS NULL)"
        cmd = New OleDbCommand(SQL, dbCon)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        While reader.Read
            obj = CaricaFamiglia(reader)
            ListaGen.Add(obj)
        End While
        reader.Close()
        cmd.Dispose()

        Return ListaGen
    End Function

    ''' <summary>
    ''' Carica in una lista gli oggetti di tipo Famiglia (Per attrezzature)
    ''' </summary>
    Public Shared Function ListaFamiglieAttrezzature(ByVal codGruAttr As Integer, ByRef dbCon As OleDbConnection) As List(Of Famiglia)
        Dim ListaGen As New List(Of Famiglia)
        Dim obj As Famiglia
        Dim cmd As OleDbCommand
        Dim SQL As String

        ' Exact match on the group code; passing -1 also returns default families, as well as any
        ' with raw-material codes but no equipment group.
        SQL = "SELECT * FROM Famiglie WHERE FamGruAttrCod = " & codGruAttr
        cmd = New OleDbCommand(SQL, dbCon)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        While reader.Read
            obj = CaricaFamiglia(reader)
            ListaGen.Add(obj)
        End While
        reader.Close()
        cmd.Dispose()

        Return ListaGen
    End Function

    ''' <summary>
    ''' Carica in una lista gli oggetti di tipo Famiglia (Per materie prime)
    ''' </summary>
    Public Shared Function ListaFamiglieMateriePrime(ByVal codGruMP As Integer, ByRef dbCon As OleDbConnection) As List(Of Famiglia)
        Dim ListaGen As New List(Of Famiglia)
        Dim obj As Famiglia
        Dim cmd As OleDbCommand
        Dim SQL As String

        ' The database removes only families without codes, because the codes are packed into one
        ' text column; the match against codGruMP is done below in code.
        SQL = "SELECT * FROM Famiglie WHERE LEN(FamSgruMaprCodGru) > 0"
        cmd = New OleDbCommand(SQL, dbCon)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        While reader.Read
            ' Both holders are rebuilt for each row, so codes from one family never leak into the
            ' next.
            Dim codiciGruMP As String = ""
            Dim listaCodGruMP As New HashSet(Of Integer)

            ' Guards against DBNull in this column before the string is split.
            If Not (reader.Item("FamSgruMaprCodGru") Is DBNull.Value) Then codiciGruMP = reader.Item("FamSgruMaprCodGru")

            ' Empty pieces from a trailing or doubled ; are skipped, and each piece is converted
            ' to Integer as it is added, while the HashSet drops duplicates. Example: "3;7;" gives
            ' {3, 7}, so codGruMP 7 selects the family and 5 does not.
            For Each item As String In codiciGruMP.Split(";"c)
                If item.Length > 0 Then listaCodGruMP.Add(item)
            Next

            If listaCodGruMP.Contains(codGruMP) Then
                obj = CaricaFamiglia(reader)
                ListaGen.Add(obj)
            End If
        End While
        reader.Close()
        cmd.Dispose()

        Return ListaGen
    End Function

    ''' <summary>
    ''' Restituisce un oggetto Famiglia per il dettaglio
    ''' </summary>
    Public Shared Function DettaglioFamiglia(ByVal codFa As Integer, ByRef dbCon As OleDbConnection) As Famiglia
        Dim cmd As OleDbCommand
        Dim SQL As String
        ' Stays Nothing when no row has this FamId.
        Dim fa As Famiglia = Nothing

        SQL = "SELECT * FROM Famiglie WHERE FamId = " & codFa
        cmd = New OleDbCommand(SQL, dbCon)
        Dim reader As OleDbDataReader
        reader = cmd.ExecuteReader
        While reader.Read
            ' With several rows matching, the last one read is the one returned.
            fa = CaricaFamiglia(reader)
        End While
        reader.Close()
        cmd.Dispose()

        Return fa
    End Function

    ''' <summary>
    ''' Carica un oggetto Famiglia dal reader
    ''' </summary>
    Private Shared Function CaricaFamiglia(ByVal reader As OleDbDataReader) As Famiglia
        Dim fa As New Famiglia
        With reader
            ' Only non-null columns are copied, so a NULL FamGruAttrCod leaves
            ' CodiceGruppoAttrezzature at -1 and a NULL code string leaves "".
            If Not (.Item("FamId") Is DBNull.Value) Then fa.Codice = .Item("FamId")
            If Not (.Item("FamDescr") Is DBNull.Value) Then fa.Descrizione = .Item("FamDescr")
            If Not (.Item("FamGruAttrCod") Is DBNull.Value) Then fa.CodiceGruppoAttrezzature = .Item("FamGruAttrCod")
            If Not (.Item("FamSgruMaprCodGru") Is DBNull.Value) Then fa.CodiciSottoGruppoMateriePrime = .Item("FamSgruMaprCodGru")
        End With
        Return fa
    End Function

#End Region

End Class
