''' <summary>
''' Represents one row of the Pericoli table: code, description, legislation text, the family it
''' belongs to and two subgroup codes. Its shared methods list the rows of one family, load a single
''' row, insert, update and delete, all through an OleDb connection supplied by the caller.
''' CaricaPericolo converts each reader row into a new instance. New codes come from GetCode as the
''' current maximum PerId plus one. Deletion is refused while any Pericoli_Fasi row still references
''' the code, and otherwise needs the user's confirmation. Write errors are shown in a message box
''' and reported as -1 or False.
''' </summary>
Public Class Pericolo
    Inherits Master

    ''' <summary>
    ''' Stays -1 until the instance is loaded or its code is returned by InserisciPericolo.
    ''' ModificaPericolo selects the row by this value, so it must hold a stored PerId before an
    ''' update.
    ''' </summary>
    Private cod As Integer = -1
    ''' <summary>
    ''' Codice identificativo del Pericolo.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Codice() As Integer
        Get
            Return cod
        End Get
        Set(ByVal value As Integer)
            cod = value
        End Set
    End Property

    Private descr As String = ""
    ''' <summary>
    ''' Descrizione del Pericolo.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Descrizione() As String
        Get
            Return descr
        End Get
        Set(ByVal value As String)
            descr = value
        End Set
    End Property

    Private leg As String = ""
    ''' <summary>
    ''' Legislazione del Pericolo.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Legislazione() As String
        Get
            Return leg
        End Get
        Set(ByVal value As String)
            leg = value
        End Set
    End Property

    ''' <summary>
    ''' Each of the three link codes defaults to -1 and is written as-is by InserisciPericolo, so an
    ''' unset one is stored as -1 unless the caller assigns it.
    ''' </summary>
    Private codFam As Integer = -1
    ''' <summary>
    ''' Codice della Famiglia a cui appartiene il Pericolo.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CodiceFamiglia() As Integer
        Get
            Return codFam
        End Get
        Set(ByVal value As Integer)
            codFam = value
        End Set
    End Property

    Private codSottogruAttr As Integer = -1
    ''' <summary>
    ''' Codice del Sottogruppo Attrezzature (Rischio) a cui appartiene il Pericolo.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CodiceSottogruppoAttrezzature() As Integer
        Get
            Return codSottogruAttr
        End Get
        Set(ByVal value As Integer)
            codSottogruAttr = value
        End Set
    End Property

    Private codSottogruMatPri As Integer = -1
    ''' <summary>
    ''' Codice del Sottogruppo Materie Prime (Rischio) a cui appartiene il Pericolo.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CodiceSottogruppoMateriePrime() As Integer
        Get
            Return codSottogruMatPri
        End Get
        Set(ByVal value As Integer)
            codSottogruMatPri = value
        End Set
    End Property


#Region "Costruttori"

    Public Sub New()

    End Sub

#End Region
#Region "Metodi"

    ''' <summary>
    ''' Restituisce l'insieme dei Pericoli di una singola Famiglia.
    ''' </summary>
    ''' <param name="codFam"></param>
    ''' <param name="dbCon"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ListaPericoliFamiglia(ByVal codFam As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of Pericolo)
        Dim lstPer As New List(Of Pericolo)
        ' Filters on PerFamId, the same column CodiceFamiglia is loaded from. A family with no
        ' rows yields an empty list.
        Dim query As String = "SELECT * FROM Pericoli WHERE PerFamId = " & codFam
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader
        reader = cmd.ExecuteReader()

        While (reader.Read())
            lstPer.Add(CaricaPericolo(reader))
        End While

        reader.Close()
        cmd.Dispose()
        Return lstPer
    End Function

    ''' <summary>
    ''' Restituisce l'insieme di dati (Pericolo) di un singolo Pericolo.
    ''' </summary>
    ''' <param name="codPer"></param>
    ''' <param name="dbCon"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DettaglioPericolo(ByVal codPer As Integer, ByRef dbCon As OleDb.OleDbConnection) As Pericolo
        Dim per As Pericolo = Nothing
        ' Returns Nothing when no row has this PerId. If several rows did, the last one read would
        ' be returned.
        Dim query As String = "SELECT * FROM Pericoli WHERE PerId = " & codPer
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader
        reader = cmd.ExecuteReader()

        While (reader.Read())
            per = CaricaPericolo(reader)
        End While

        reader.Close()
        cmd.Dispose()
        Return per
    End Function

    ''' <summary>
    ''' Must be called while the reader sits on a row. DBNull columns are skipped, leaving -1 for
    ''' the codes and an empty string for the texts.
    ''' </summary>
    Private Shared Function CaricaPericolo(ByVal reader As OleDb.OleDbDataReader) As Pericolo
        Dim per As New Pericolo

        With reader
            If (Not .Item("PerId") Is DBNull.Value) Then per.Codice = CInt(.Item("PerId"))
            If (Not .Item("PerDescr") Is DBNull.Value) Then per.Descrizione = CStr(.Item("PerDescr"))
            If (Not .Item("PerLeg") Is DBNull.Value) Then per.Legislazione = CStr(.Item("PerLeg"))
            If (Not .Item("PerFamId") Is DBNull.Value) Then per.CodiceFamiglia = CInt(.Item("PerFamId"))
            If (Not .Item("PerSgruAttrCodGru") Is DBNull.Value) Then per.CodiceSottogruppoAttrezzature = CInt(.Item("PerSgruAttrCodGru"))
            If (Not .Item("PerSgruMaprCodGru") Is DBNull.Value) Then per.CodiceSottogruppoMateriePrime = CInt(.Item("PerSgruMaprCodGru"))
        End With

        Return per
    End Function

    ''' <summary>
    ''' Inserisce un Pericolo.
    ''' </summary>
    ''' <param name="per"></param>
    ''' <param name="dbCon"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function InserisciPericolo(ByRef per As Pericolo, ByRef dbCon As OleDb.OleDbConnection) As Integer
        ' CheckPenDrive is called first. GetCode then computes the next PerId from the current
        ' maximum before the INSERT is built.
        CheckPenDrive()
        Dim cod As Integer = GetCode(dbCon)
        Dim sql As String = ""

        With per
            ' The code, family and subgroup codes are concatenated into the SQL as integers.
            ' Description and legislation go through the two ? placeholders, which are filled in
            ' the order the parameters are added.
            sql = "INSERT INTO Pericoli(PerId, PerDescr, PerLeg, PerFamId, PerSgruAttrCodGru, PerSgruMaprCodGru) " & _
                  "VALUES(" & cod & ", ?, ?," & .CodiceFamiglia & "," & _
                  .CodiceSottogruppoAttrezzature & "," & .CodiceSottogruppoMateriePrime & ")"
        End With

        Dim cmd As New OleDb.OleDbCommand(sql, dbCon)
        ' A Nothing description or legislation is sent as an empty string.
        cmd.Parameters.AddWithValue("@Descr", If(per.Descrizione, ""))
        cmd.Parameters.AddWithValue("@Leg", If(per.Legislazione, ""))

        ' On success the new PerId is returned, e.g. 13 when the highest was 12. On an exception
        ' the message is shown and -1 is returned.
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            cod = -1
        End Try

        cmd.Dispose()
        Return cod
    End Function

    ''' <summary>
    ''' Modifica i dati di un Pericolo.
    ''' </summary>
    ''' <param name="per"></param>
    ''' <param name="dbCon"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ModificaPericolo(ByVal per As Pericolo, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        CheckPenDrive()
        Dim modificato As Boolean = False
        Dim sql As String = ""

        With per
            ' The update rewrites description, legislation and family only, so the two subgroup
            ' codes keep their stored values. An unmatched PerId changes no row yet still returns
            ' True.
            sql = "UPDATE Pericoli SET PerDescr = ?, PerLeg = ?" & _
                  ", PerFamId = " & .CodiceFamiglia & " WHERE PerId = " & .Codice
        End With

        Dim cmd As New OleDb.OleDbCommand(sql, dbCon)
        cmd.Parameters.AddWithValue("@Descr", If(per.Descrizione, ""))
        cmd.Parameters.AddWithValue("@Leg", If(per.Legislazione, ""))

        Try
            cmd.ExecuteNonQuery()
            modificato = True
        Catch ex As Exception
            MsgBox(ex.Message)
            modificato = False
        End Try

        cmd.Dispose()
        Return modificato
    End Function

    ''' <summary>
    ''' Elimina un Pericolo.
    ''' </summary>
    ''' <param name="codPer"></param>
    ''' <param name="dbCon"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function EliminaPericolo(ByVal codPer As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim eliminato As Boolean = False

        Dim query As String = ""

        '--------------------------------------------------------------------------------------
        '####VERIFICA SE ELIMINABILE
        Dim numPerFa As Integer = 0

        '-- Fasi associate ai Pericoli
        query = "SELECT COUNT(PerFaId) FROM Pericoli_Fasi WHERE PerFaPerId = " & codPer
        ' The dependency check runs before the user is asked anything: it counts the Pericoli_Fasi
        ' rows whose PerFaPerId equals this code.
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader
        reader = cmd.ExecuteReader()

        While (reader.Read())
            ' COUNT returns one row, and GetInt32 requires the provider to report it as a 32-bit
            ' integer.
            If (Not reader.IsDBNull(0)) Then numPerFa = reader.GetInt32(0)
        End While

        reader.Close()
        cmd.Dispose()


        ' Only a Pericolo with no linked Pericoli_Fasi rows reaches the confirmation. No is the
        ' default button, and any answer but Yes returns False.
        If (numPerFa = 0) Then
            Dim esito As Integer
            esito = MsgBox("Eliminare il Pericolo?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")

            If (esito = MsgBoxResult.Yes) Then
                query = "DELETE FROM Pericoli WHERE PerId = " & codPer

                ' The cmd variable is reused for the DELETE after the count command has been
                ' disposed.
                cmd = New OleDb.OleDbCommand(query, dbCon)

                Try
                    cmd.ExecuteNonQuery()
                    eliminato = True
                Catch ex As Exception
                    MsgBox(ex.Message)
                    eliminato = False
                End Try

                cmd.Dispose()
            End If
        Else
            ' The refusal message includes the count found, e.g. 3 linked rows produce a line
            ' reading N° 3. The method then returns False without touching the table.
            Dim message As String = "Impossibile eliminare il Pericolo! " & vbCr & vbCr
            message &= "Occorre eliminare/modificare i seguenti dati correlati:" & vbCr

            If (numPerFa > 0) Then message &= "- N° " & numPerFa & " fasi associati al pericolo" & vbCr

            MsgBox(message, MsgBoxStyle.Exclamation)
        End If

        Return eliminato
    End Function

    ''' <summary>
    ''' Recupera il numero di codice del Pericolo.
    ''' </summary>
    ''' <param name="dbCon"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim num As Integer = 0
        ' On an empty table MAX yields null, num stays 0 and the first code is 1. Otherwise the
        ' result is the highest PerId plus one.
        Dim query As String = "SELECT MAX(PerId) FROM Pericoli"
        Dim cmd As New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader
        reader = cmd.ExecuteReader()

        While (reader.Read())
            If (Not reader.IsDBNull(0)) Then num = reader.GetInt32(0)
        End While

        reader.Close()
        cmd.Dispose()
        Return num + 1
    End Function

#End Region

End Class
