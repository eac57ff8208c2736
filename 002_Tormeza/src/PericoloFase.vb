''' <summary>
''' Represents one hazard attached to a work phase, stored as a row of Pericoli_Fasi, and provides
''' shared methods that read, add, change and delete those rows through a caller-supplied OleDb
''' connection. InserisciPericoli fills a phase in three passes: every catalogue hazard marked not
''' present, then hazards found from the phase's equipment, then hazards found from its raw
''' materials. Each hazard row it writes gets child Rischi_Fasi rows, and each of those gets
''' DPI_Fasi rows, with the new ids passed down so the children can point back to their parent. New
''' PerFaId values come from GetCode, which reads MAX(PerFaId)+1 just before each insert.
''' EliminaPericoloFaseBackground removes a hazard row and then the risk and DPI rows that carry its
''' id.
''' </summary>
Public Class PericoloFase
    Inherits Master

    ''' <summary>
    ''' The -1 defaults on the integer codes mean "not set" and are written to the table as they are
    ''' when a caller leaves them unassigned. For example, catalogue hazards keep -1 in
    ''' CodiceAttrezzatura and CodiceMateriaPrima.
    ''' </summary>
    Private cod As Integer = -1
    Private codAz As Integer = -1
    Private codFa As Integer = -1
    Private codFam As Integer = -1
    Private codPer As Integer = -1
    ''' <summary>
    ''' New objects start as not present. InserisciPericoli keeps that value for catalogue hazards,
    ''' while the equipment and material passes set it to True.
    ''' </summary>
    Private pres As Boolean = False
    ''' <summary>
    ''' The text fields start empty rather than Nothing, so an object whose text was never assigned
    ''' can still go through InserisciPericoloFase, which calls Replace on all three.
    ''' </summary>
    Private descr As String = ""
    Private rifLeg As String = ""
    Private nota As String = ""
    Private codAttr As Integer = -1
    Private codMatPr As Integer = -1

    Public Property Codice As Integer
        Get
            Return cod
        End Get
        Set(ByVal value As Integer)
            cod = value
        End Set
    End Property
    Public Property CodiceAzienda As Integer
        Get
            Return codAz
        End Get
        Set(ByVal value As Integer)
            codAz = value
        End Set
    End Property
    Public Property CodiceFase As Integer
        Get
            Return codFa
        End Get
        Set(ByVal value As Integer)
            codFa = value
        End Set
    End Property
    Public Property CodiceFamiglia As Integer
        Get
            Return codFam
        End Get
        Set(ByVal value As Integer)
            codFam = value
        End Set
    End Property
    ''' <summary>
    ''' Only catalogue rows hold a real hazard id here. Rows created from equipment or raw materials
    ''' store -1, and the matched hazard id is written only into their child risk and DPI rows.
    ''' </summary>
    Public Property CodicePericolo As Integer
        Get
            Return codPer
        End Get
        Set(ByVal value As Integer)
            codPer = value
        End Set
    End Property
    Public Property Presente As Boolean
        Get
            Return pres
        End Get
        Set(ByVal value As Boolean)
            pres = value
        End Set
    End Property
    Public Property Descrizione As String
        Get
            Return descr
        End Get
        Set(ByVal value As String)
            descr = value
        End Set
    End Property
    Public Property RiferimentoLegislativo As String
        Get
            Return rifLeg
        End Get
        Set(ByVal value As String)
            rifLeg = value
        End Set
    End Property
    Public Property Note As String
        Get
            Return nota
        End Get
        Set(ByVal value As String)
            nota = value
        End Set
    End Property
    ''' <summary>
    ''' Set only on rows created from equipment. EliminaPericoloFaseAttrezzatura uses this column to
    ''' find the rows again when equipment is removed from a phase.
    ''' </summary>
    Public Property CodiceAttrezzatura As Integer
        Get
            Return codAttr
        End Get
        Set(ByVal value As Integer)
            codAttr = value
        End Set
    End Property
    ''' <summary>
    ''' Set only on rows created from raw materials. EliminaPericoloFaseMateriaPrima matches on this
    ''' column.
    ''' </summary>
    Public Property CodiceMateriaPrima As Integer
        Get
            Return codMatPr
        End Get
        Set(ByVal value As Integer)
            codMatPr = value
        End Set
    End Property

    ''' <summary>
    ''' Counts the hazard rows of one phase. When onlyPres is True, only rows marked present are
    ''' counted. If the query yields a null count, the result stays 0.
    ''' </summary>
    Public Shared Function NumeroPericoli(ByVal codFa As Integer, ByVal onlyPres As Boolean, ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim res As Integer = 0
        Dim query As String = "SELECT COUNT(PerFaId) FROM Pericoli_Fasi WHERE PerFaFaId = " & codFa
        If onlyPres = True Then
            ' The condition is appended with AND, so the phase filter still applies. Without the
            ' flag, rows that are not present are counted too.
            query = query & " AND PerFaPres = True"
        End If
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
        Do While reader.Read()
            If Not reader.IsDBNull(0) Then
                res = reader.GetInt32(0)
            End If
        Loop
        reader.Close()
        cmd.Dispose()
        Return res
    End Function
    ''' <summary>
    ''' Estrae l'elenco dei pericoli per la fase corrente appartenente ad una data famiglia
    ''' </summary>
    ''' <remarks>Alcuni pericoli sono considerati di 'tipo' minore e quindi memorizzati senza riferimento alla classe principale</remarks>
    Public Shared Function ListaPericoliFase(ByVal codFa As Integer, ByVal codFam As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of PericoloFase)
        ' Rows are returned in the order the database supplies them. If nothing matches, the list
        ' is empty rather than Nothing.
        Dim elenco As List(Of PericoloFase) = New List(Of PericoloFase)
        ' Both the phase and the family must match. Rows that InserisciPericoliAttrezzatura or
        ' InserisciPericoliMateriaPrima stored under Famiglia.CodiceFamigliaAltro appear only when
        ' that family code is requested.
        Dim query As String = "SELECT * FROM Pericoli_Fasi WHERE PerFaFaId = " & codFa & " AND PerFaFamId = " & codFam
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
        Do While reader.Read()
            elenco.Add(CaricaPericoloFase(reader))
        Loop
        reader.Close()
        cmd.Dispose()
        Return elenco
    End Function
    ''' <summary>
    ''' Same as the overload above, but returns the rows of every family for the phase. Each row
    ''' goes through CaricaPericoloFase, so the SELECT * must keep every column that method reads.
    ''' </summary>
    Public Shared Function ListaPericoliFase(ByVal codFa As Integer, ByRef dbCon As OleDb.OleDbConnection) As List(Of PericoloFase)
        Dim elenco As List(Of PericoloFase) = New List(Of PericoloFase)
        Dim query As String = "SELECT * FROM Pericoli_Fasi WHERE PerFaFaId = " & codFa
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
        Do While reader.Read()
            elenco.Add(CaricaPericoloFase(reader))
        Loop
        reader.Close()
        cmd.Dispose()
        Return elenco
    End Function

    ''' <summary>
    ''' Inserisce l'insieme dei pericoli per i quali viene poi effettuata la scelta dei rischi da prendere in esame
    ''' </summary>
    ''' <param name="fa">Fase corrente</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Esito della ricerca</returns>
    Public Shared Function InserisciPericoli(ByVal fa As Fase, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        ' Only the catalogue pass below works directly with the reader. The equipment and material
        ' passes rely on helper methods that catch their own errors.
        Dim result As Boolean = False
        ' Joins each hazard to its family so one row supplies both codes plus the hazard's
        ' legislative reference. The hazard ids 77, 78, 79, 80 and 81 are excluded from this pass.
        Dim query As String = "SELECT FamId, PerId, PerLeg FROM Pericoli, Famiglie WHERE PerFamId = FamId AND PerId NOT IN(77, 78, 79, 80, 81)  "
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()

        ' The reader stays open while every nested insert in the loop runs on the same connection.
        ' It is closed only after the last catalogue hazard has been handled.
        Do While reader.Read()
            'Caricamento dei pericoli secondo tutte le famiglie possibili
            Dim codFamiglia As Integer = -1
            Dim codPericolo As Integer = -1
            Dim rifLeg As String = ""
            ' Null columns leave the -1 or empty defaults in place. A row with a null PerId is
            ' then skipped by the codPericolo > 0 check.
            If reader("FamId") IsNot DBNull.Value Then codFamiglia = reader("FamId")
            If reader("PerId") IsNot DBNull.Value Then codPericolo = reader("PerId")
            If reader("PerLeg") IsNot DBNull.Value Then rifLeg = reader("PerLeg")

            If codPericolo > 0 Then
                'Inserimento del pericolo padre
                Dim pericoloF As PericoloFase = New PericoloFase
                ' The parent row is stored with Presente False and no description, equipment or
                ' raw material. ModificaPericoloFaseStato is the method that later switches a row
                ' to present.
                With pericoloF
                    .CodiceAzienda = fa.CodiceAzienda
                    .CodiceFase = fa.Codice
                    .CodiceFamiglia = codFamiglia
                    .CodicePericolo = codPericolo
                    .Presente = False
                    .RiferimentoLegislativo = rifLeg
                End With
                ' Holds the PerFaId just written, or -1 if the insert failed. Either value is
                ' copied into the child risk and DPI rows below as their link to the parent.
                Dim perFaId As Integer = InserisciPericoloFase(pericoloF, dbCon)

                'Inserimento dei rischi dipendenti dalla famiglia di pericoli
                Dim elencoRischi As List(Of Rischio) = Rischio.ListaRischiPericolo(codPericolo, dbCon)
                ' Creates one phase risk for each template risk of the catalogue hazard. The
                ' template's measures, training and surveillance fields are copied one by one into
                ' the RischioFase.
                For Each ris As Rischio In elencoRischi
                    Dim rischioF As RischioFase = New RischioFase
                    With rischioF
                        .CodiceAzienda = fa.CodiceAzienda
                        .CodiceFase = fa.Codice
                        .CodiceFamiglia = codFamiglia
                        .CodicePericolo = codPericolo
                        .CodiceRischio = ris.Codice
                        .CodicePericoloFase = perFaId

                        .Descrizione = ris.Descrizione
                        .Prevenzione = ris.Misure
                        .Danno = ris.Danno
                        .Probabilità = ris.Probabilità
                        ' The stored value is calculated here instead of being copied. For
                        ' example, a template with Danno 3 and Probabilità 2 gives 6.
                        .Gravità = ris.Danno * ris.Probabilità
                        .StrumentiSupporto = ris.StrumentiSupporto
                        .Informazione = ris.Informazione
                        .Formazione = ris.Formazione
                        .Addestramento = ris.Addestramento
                        .SorveglianzaSanitaria = ris.SorveglianzaSanitaria
                        .SorveglianzaSanitariaDescrizione = ris.SorveglianzaSanitariaDescrizione
                        .MisureMiglioramento = ris.MisureMiglioramento
                        .TermineAttuazione = ris.TermineAttuazione
                        .TerminaAttuazioneData = ris.TerminaAttuazioneData
                        .Incaricati = ris.Incaricati
                    End With

                    ' The returned id becomes CodiceRischioFase on every DPI row created for this
                    ' risk.
                    Dim rischioFaseId As Integer = RischioFase.InserisciRischioFase(rischioF, dbCon)

                    'Inserimento degli eventuali DPI previsti
                    Dim elencoDPI As List(Of DPIRischi) = DPIRischi.ListaDPIRischi(ris.Codice, dbCon)
                    ' Each DPIFase carries both perFaId and rischioFaseId. Because of this,
                    ' EliminaPericoloFaseBackground can reach the DPI rows by the hazard id alone.
                    For Each dpi As DPIRischi In elencoDPI
                        Dim dpiF As DPIFase = New DPIFase
                        With dpiF
                            .CodiceAzienda = fa.CodiceAzienda
                            .CodiceFase = fa.Codice
                            .CodiceFamiglia = codFamiglia
                            .CodicePericolo = codPericolo
                            .CodiceRischio = ris.Codice
                            .CodicePericoloFase = perFaId
                            .CodiceRischioFase = rischioFaseId

                            .CodiceRischioDPI = dpi.Codice
                            .CodiceDPI = dpi.CodiceDPI
                            .Descrizione = dpi.Descrizione
                        End With

                        DPIFase.InserisciDPIFase(dpiF, dbCon)
                    Next
                Next
            End If
        Loop
        ' The catalogue reader is released before the equipment and material passes begin, since
        ' those passes open readers of their own.
        reader.Close()
        cmd.Dispose()

        'Inserimento dei pericoli adibiti alle attrezzature
        If fa.Attrezzature.Length > 0 Then
            ' Fase.GetAttrezzature returns a HashSet, so each equipment id is looked up once even
            ' if the phase lists it more than once. Equipment whose detail has no positive
            ' CodiceGruppo is left out entirely.
            Dim elencoAttrezzature As List(Of Attrezzatura) = New List(Of Attrezzatura)
            Dim attrIds As HashSet(Of Integer) = Fase.GetAttrezzature(fa)
            'Controllo se le attrezzature appropriate hanno già riferimenti nel database degli strumenti
            For Each attrId As Integer In attrIds
                ' Makes one detail query per equipment id. The group code and subgroup code read
                ' here decide which hazards InserisciPericoliAttrezzatura selects.
                Dim attrDett As Attrezzatura = Attrezzatura.DettaglioAttrezzatura(attrId, dbCon)
                If attrDett.CodiceGruppo > 0 Then elencoAttrezzature.Add(attrDett)
            Next
            'Inserimento dei pericoli stimati sulla base delle attrezzature utilizzate
            For Each attrezzo As Attrezzatura In elencoAttrezzature
                ' The Boolean result is ignored. Errors inside the call are shown in a message box
                ' there, and the loop goes on with the next equipment item.
                InserisciPericoliAttrezzatura(attrezzo, fa, dbCon)
            Next
        End If

        'Inserimento dei pericoli adibiti alle materie prime
        If fa.MateriePrime.Length > 0 Then
            ' Works like the equipment pass above, using raw materials and Fase.GetMateriePrime.
            Dim elencoMatPrime As List(Of MateriaPrima) = New List(Of MateriaPrima)
            Dim matPrIds As HashSet(Of Integer) = Fase.GetMateriePrime(fa)
            'Controllo se le materie prime appropriate hanno già riferimenti nel database delle materie prime
            For Each matPrId As Integer In matPrIds
                Dim matPrima As MateriaPrima = MateriaPrima.DettaglioMateriaPrima(matPrId, dbCon)
                ' A raw material is processed only when both its group code and its subgroup code
                ' are positive. Because the And does not short-circuit, both properties are always
                ' read.
                If matPrima.CodiceGruppo > 0 And matPrima.CodiceSottogruppo > 0 Then elencoMatPrime.Add(matPrima)
            Next
            'Inserimento dei pericoli stimati sulla base delle sostanze utilizzate
            For Each matPrima As MateriaPrima In elencoMatPrime
                ' As with equipment, the result is ignored, and a failure for one raw material
                ' does not stop the remaining ones.
                InserisciPericoliMateriaPrima(matPrima, fa, dbCon)
            Next
        End If

        Return result
    End Function
    ''' <summary>
    ''' Inserisce, sulla base di un'attrezzatura, le corrispondenti misure del DVR
    ''' </summary>
    ''' <param name="attr">Attrezzatura</param>
    ''' <param name="fa">Fase</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Esito dell'operazione</returns>
    Public Shared Function InserisciPericoliAttrezzatura(ByVal attr As Attrezzatura, ByVal fa As Fase, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        ' Becomes False only if an exception is caught inside the Try. The family lookup on the
        ' next line is outside the Try, so an exception there reaches the caller instead.
        Dim esito As Boolean = True
        'Trovo la famiglia di rischio corrispondente
        Dim elencoFamiglie As List(Of Famiglia) = Famiglia.ListaFamiglieAttrezzature(attr.CodiceGruppo, dbCon)
        Try
            ' Each family linked to the equipment's group is searched separately. An equipment
            ' item can therefore produce hazard rows under several families.
            For Each fam As Famiglia In elencoFamiglie
                'Trovo i pericoli associati all'attrezzatura
                Dim filtro As String = ""
                ' A subgroup of -1 or a group code of 1 selects the hazards with PerSgruAttrCodGru
                ' 0. Otherwise only hazards marked with the subgroup are selected. For example,
                ' group 4 with subgroup 12 queries PerSgruAttrCodGru = 12, while group 1 with
                ' subgroup 12 queries 0.
                If attr.CodiceSottogruppo = -1 Or attr.CodiceGruppo = 1 Then
                    filtro = "SELECT PerId FROM Pericoli WHERE PerFamId = " & fam.Codice & " AND PerSgruAttrCodGru = 0"
                Else
                    filtro = "SELECT PerId FROM Pericoli WHERE PerFamId = " & fam.Codice & " AND PerSgruAttrCodGru = " & attr.CodiceSottogruppo
                End If
                Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(filtro, dbCon)
                Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
                Do While reader.Read()
                    Dim codPer As Integer = -1
                    ' Rows with a null or non-positive PerId produce no hazard row and no
                    ' children.
                    If reader("PerId") IsNot DBNull.Value Then codPer = reader("PerId")
                    If codPer > 0 Then
                        'Inserimento dei pericoli connessi alla famiglia
                        Dim pericoloF As PericoloFase = New PericoloFase
                        ' One row is stored for each matched hazard, labelled with the equipment
                        ' name. Three matching hazards in one family therefore give three rows
                        ' with the same description. The legislative reference needs one extra
                        ' Pericolo lookup per hazard.
                        With pericoloF
                            .CodiceAzienda = fa.CodiceAzienda
                            .CodiceFase = fa.Codice
                            .CodiceFamiglia = fam.Codice
                            .CodicePericolo = -1
                            .Presente = True
                            .Descrizione = attr.Nome
                            .RiferimentoLegislativo = Pericolo.DettaglioPericolo(codPer, dbCon).Legislazione
                            .CodiceAttrezzatura = attr.Codice
                        End With
                        ' The id returned here links the risk rows and DPI rows below to this
                        ' equipment hazard row.
                        Dim perFaId As Integer = InserisciPericoloFase(pericoloF, dbCon)

                        ' When CodiceAttrezzo is -1, the generic template risks of the matched
                        ' hazard are copied. Otherwise the tool's own risks from RischioAttrezzo
                        ' are used.
                        If attr.CodiceAttrezzo = -1 Then
                            'Se non sono indicati attrezzi specifici vado ad inserire tutti i rischi connessi al pericolo individuato
                            Dim elencoRischi As List(Of Rischio) = Rischio.ListaRischiPericolo(codPer, dbCon)
                            For Each ris As Rischio In elencoRischi
                                'inserisco il rischio
                                Dim rischioF As RischioFase = New RischioFase
                                With rischioF
                                    .CodiceAzienda = fa.CodiceAzienda
                                    .CodiceFase = fa.Codice
                                    .CodiceFamiglia = fam.Codice
                                    .CodicePericolo = codPer
                                    .CodiceRischio = ris.Codice
                                    .CodicePericoloFase = perFaId

                                    .Descrizione = ris.Descrizione
                                    .Prevenzione = ris.Misure
                                    .Danno = ris.Danno
                                    .Probabilità = ris.Probabilità
                                    .Gravità = ris.Danno * ris.Probabilità
                                    .StrumentiSupporto = ris.StrumentiSupporto
                                    .Informazione = ris.Informazione
                                    .Formazione = ris.Formazione
                                    .Addestramento = ris.Addestramento
                                    .SorveglianzaSanitaria = ris.SorveglianzaSanitaria
                                    .SorveglianzaSanitariaDescrizione = ris.SorveglianzaSanitariaDescrizione
                                    .MisureMiglioramento = ris.MisureMiglioramento
                                    .TermineAttuazione = ris.TermineAttuazione
                                    .TerminaAttuazioneData = ris.TerminaAttuazioneData
                                    .Incaricati = ris.Incaricati
                                End With

                                Dim rischioFaseId As Integer = RischioFase.InserisciRischioFase(rischioF, dbCon)

                                'Carico il DPI associato al rischio facendo riferimento al dpi corrispondente alla famiglia
                                'corrente
                                Dim elencoDPI As List(Of DPIRischi) = DPIRischi.ListaDPIRischi(ris.Codice, dbCon)
                                For Each dpi As DPIRischi In elencoDPI
                                    Dim dpiF As DPIFase = New DPIFase
                                    With dpiF
                                        .CodiceAzienda = fa.CodiceAzienda
                                        .CodiceFase = fa.Codice
                                        .CodiceFamiglia = fam.Codice
                                        .CodicePericolo = codPer
                                        .CodiceRischio = ris.Codice
                                        .CodicePericoloFase = perFaId
                                        .CodiceRischioFase = rischioFaseId

                                        .CodiceRischioDPI = dpi.Codice
                                        .CodiceDPI = dpi.CodiceDPI
                                        .Descrizione = dpi.Descrizione
                                    End With

                                    DPIFase.InserisciDPIFase(dpiF, dbCon)
                                Next
                            Next
                        Else
                            'L'attrezzatura prevede degli attrezzi specifici e quindi vado ad inserire i rischi precedentemente determinati
                            Dim elencoRischi As List(Of RischioAttrezzo) = RischioAttrezzo.ListaRischiAttrezzo(attr.CodiceAttrezzo, dbCon)
                            ' The tool-risk list depends only on CodiceAttrezzo and not on codPer.
                            ' The same set of risks is therefore copied under every hazard row
                            ' that this equipment produces.
                            For Each ris As RischioAttrezzo In elencoRischi
                                'inserisco il rischio
                                Dim rischioF As RischioFase = New RischioFase
                                With rischioF
                                    .CodiceAzienda = fa.CodiceAzienda
                                    .CodiceFase = fa.Codice
                                    .CodiceFamiglia = fam.Codice
                                    .CodicePericolo = codPer
                                    ' In this branch CodiceRischio holds a RischioAttrezzo code,
                                    ' not a catalogue Rischio code, even though it is the same
                                    ' column.
                                    .CodiceRischio = ris.Codice
                                    .CodicePericoloFase = perFaId

                                    .Descrizione = ris.Descrizione
                                    .Prevenzione = ris.Misure
                                    .Danno = ris.Danno
                                    .Probabilità = ris.Probabilità
                                    .Gravità = ris.Danno * ris.Probabilità
                                    .StrumentiSupporto = ris.StrumentiSupporto
                                    .Informazione = ris.Informazione
                                    .Formazione = ris.Formazione
                                    .Addestramento = ris.Addestramento
                                    .SorveglianzaSanitaria = ris.SorveglianzaSanitaria
                                    .SorveglianzaSanitariaDescrizione = ris.SorveglianzaSanitariaDescrizione
                                    .MisureMiglioramento = ris.MisureMiglioramento
                                    .TermineAttuazione = ris.TermineAttuazione
                                    .TerminaAttuazioneData = ris.TerminaAttuazioneData
                                    .Incaricati = ris.Incaricati
                                End With

                                Dim rischioFaseId As Integer = RischioFase.InserisciRischioFase(rischioF, dbCon)

                                'Carico il DPI associato al rischio facendo riferimento al dpi corrispondente alla famiglia
                                'corrente
                                Dim elencoDPI As List(Of DPIRischiAttrezzi) = DPIRischiAttrezzi.ListaDPIRischiAttrezzi(ris.Codice, dbCon)
                                ' The DPI rows come from DPIRischiAttrezzi, keyed by the tool-risk
                                ' code, instead of from DPIRischi.
                                For Each dpi As DPIRischiAttrezzi In elencoDPI
                                    Dim dpiF As DPIFase = New DPIFase
                                    With dpiF
                                        .CodiceAzienda = fa.CodiceAzienda
                                        .CodiceFase = fa.Codice
                                        .CodiceFamiglia = fam.Codice
                                        .CodicePericolo = codPer
                                        .CodiceRischio = ris.Codice
                                        .CodicePericoloFase = perFaId
                                        .CodiceRischioFase = rischioFaseId

                                        .CodiceRischioDPI = dpi.Codice
                                        .CodiceDPI = dpi.CodiceDPI
                                        .Descrizione = dpi.Descrizione
                                    End With

                                    DPIFase.InserisciDPIFase(dpiF, dbCon)
                                Next
                            Next
                        End If
                    End If
                Loop
                ' Each family's reader and command are released before the next family is queried.
                reader.Close()
                cmd.Dispose()
            Next
            'Caso particolare: se nessuna delle famiglie quelle corrette allora inserisco la fase con la famiglia ALTRO ed un pericolo
            If elencoFamiglie.Count = 0 Then
                ' When no family matches the equipment group, a single present row is stored under
                ' Famiglia.CodiceFamigliaAltro, with the equipment name and no risks. If families
                ' are found but no hazard matches, nothing is stored at all.
                Dim pericoloF As PericoloFase = New PericoloFase
                With pericoloF
                    .CodiceAzienda = fa.CodiceAzienda
                    .CodiceFase = fa.Codice
                    .CodiceFamiglia = Famiglia.CodiceFamigliaAltro
                    .CodicePericolo = -1
                    .Presente = True
                    .Descrizione = attr.Nome
                    .RiferimentoLegislativo = ""
                    .CodiceAttrezzatura = attr.Codice
                End With
                InserisciPericoloFase(pericoloF, dbCon)
            End If
        Catch ex As Exception
            ' Rows inserted before the exception remain in the tables, because no transaction
            ' wraps these inserts.
            esito = False
            MsgBox(ex.Message)
        End Try

        Return esito
    End Function
    ''' <summary>
    ''' Inserisce, sulla base di una materia prima, le misure corrispondenti nel DVR
    ''' </summary>
    ''' <param name="matrPr">Materia prima di riferimento</param>
    ''' <param name="fa">Fase</param>
    ''' <param name="dbCon">Connessione al database</param>
    ''' <returns>Esito dell'operazione</returns>
    Public Shared Function InserisciPericoliMateriaPrima(ByVal matrPr As MateriaPrima, ByVal fa As Fase, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        ' Unlike the equipment method, the family lookup here sits inside the Try, so its failures
        ' are also shown in a message box and turned into False.
        Dim esito As Boolean = True
        Try
            'Trovo la famiglia di rischio corrispondente
            Dim elencoFamiglie As List(Of Famiglia) = Famiglia.ListaFamiglieMateriePrime(matrPr.CodiceSottogruppo, dbCon)
            ' Families are looked up by the material's subgroup code, not by its group code.
            For Each fam As Famiglia In elencoFamiglie
                'Trovo i pericoli associati alla materia prima
                Dim cmd As OleDb.OleDbCommand
                ' Subgroup-specific hazards and generic hazards (code 0) are both selected
                ' together. For example, subgroup 7 matches PerSgruMaprCodGru 7 or 0. The
                ' equipment method picks only one of the two.
                Dim filtro As String = "SELECT PerId FROM Pericoli WHERE PerFamId = " & fam.Codice & " AND (PerSgruMaprCodGru = " & matrPr.CodiceSottogruppo & " OR PerSgruMaprCodGru = 0)"
                cmd = New OleDb.OleDbCommand(filtro, dbCon)

                Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
                Do While reader.Read()
                    Dim codPer As Integer = -1
                    If reader("PerId") IsNot DBNull.Value Then codPer = reader("PerId")
                    If codPer > 0 Then
                        'Inserimento dei pericoli connessi alla famiglia
                        Dim pericoloF As PericoloFase = New PericoloFase
                        With pericoloF
                            .CodiceAzienda = fa.CodiceAzienda
                            .CodiceFase = fa.Codice
                            .CodiceFamiglia = fam.Codice
                            .CodicePericolo = -1
                            .Presente = True
                            .Descrizione = matrPr.Nome
                            ' Each matched hazard costs one extra Pericolo query to obtain its
                            ' legislative reference.
                            .RiferimentoLegislativo = Pericolo.DettaglioPericolo(codPer, dbCon).Legislazione
                            .CodiceMateriaPrima = matrPr.Codice
                        End With
                        ' This row stores CodicePericolo -1 and the material code. The matched
                        ' codPer goes only into the child rows.
                        Dim perFaId As Integer = InserisciPericoloFase(pericoloF, dbCon)

                        ' When CodiceSostanza is -1, the generic template risks of the hazard are
                        ' copied. Otherwise the risks defined for that substance are used.
                        If matrPr.CodiceSostanza = -1 Then
                            'Se non sono indicate sostanze specifiche vado ad inserire tutti i rischi connessi al pericolo individuato
                            Dim elencoRischi As List(Of Rischio) = Rischio.ListaRischiPericolo(codPer, dbCon)
                            For Each ris As Rischio In elencoRischi
                                'Inserisco il rischio
                                Dim rischioF As RischioFase = New RischioFase
                                With rischioF
                                    .CodiceAzienda = fa.CodiceAzienda
                                    .CodiceFase = fa.Codice
                                    .CodiceFamiglia = fam.Codice
                                    .CodicePericolo = codPer
                                    .CodiceRischio = ris.Codice
                                    .CodicePericoloFase = perFaId

                                    .Descrizione = ris.Descrizione
                                    .Prevenzione = ris.Misure
                                    .Danno = ris.Danno
                                    .Probabilità = ris.Probabilità
                                    .Gravità = ris.Danno * ris.Probabilità
                                    .StrumentiSupporto = ris.StrumentiSupporto
                                    .Informazione = ris.Informazione
                                    .Formazione = ris.Formazione
                                    .Addestramento = ris.Addestramento
                                    .SorveglianzaSanitaria = ris.SorveglianzaSanitaria
                                    .SorveglianzaSanitariaDescrizione = ris.SorveglianzaSanitariaDescrizione
                                    .MisureMiglioramento = ris.MisureMiglioramento
                                    .TermineAttuazione = ris.TermineAttuazione
                                    .TerminaAttuazioneData = ris.TerminaAttuazioneData
                                    .Incaricati = ris.Incaricati
                                End With

                                Dim rischioFaseId As Integer = RischioFase.InserisciRischioFase(rischioF, dbCon)

                                'Carico il DPI associato al rischio facendo riferimento al dpi corrispondente alla famiglia
                                'corrente
                                Dim elencoDPI As List(Of DPIRischi) = DPIRischi.ListaDPIRischi(ris.Codice, dbCon)
                                For Each dpi As DPIRischi In elencoDPI
                                    Dim dpiF As DPIFase = New DPIFase
                                    With dpiF
                                        .CodiceAzienda = fa.CodiceAzienda
                                        .CodiceFase = fa.Codice
                                        .CodiceFamiglia = fam.Codice
                                        .CodicePericolo = codPer
                                        .CodiceRischio = ris.Codice
                                        .CodicePericoloFase = perFaId
                                        .CodiceRischioFase = rischioFaseId

                                        .CodiceRischioDPI = dpi.Codice
                                        .CodiceDPI = dpi.CodiceDPI
                                        .Descrizione = dpi.Descrizione
                                    End With

                                    DPIFase.InserisciDPIFase(dpiF, dbCon)
                                Next
                            Next
                        Else
                            'La materia prima prevede delle sostanze specifice e quindi posso inserire i rischi precedentemente determinati
                            Dim elencoRischi As List(Of RischioSostanza) = RischioSostanza.ListaRischiSostanza(matrPr.CodiceSostanza, dbCon)
                            ' The substance risk list does not depend on codPer. The same
                            ' substance risks are copied under each hazard row that this material
                            ' produces.
                            For Each ris As RischioSostanza In elencoRischi
                                'inserisco il rischio
                                Dim rischioF As RischioFase = New RischioFase
                                With rischioF
                                    .CodiceAzienda = fa.CodiceAzienda
                                    .CodiceFase = fa.Codice
                                    .CodiceFamiglia = fam.Codice
                                    .CodicePericolo = codPer
                                    ' In this branch CodiceRischio holds a RischioSostanza code.
                                    .CodiceRischio = ris.Codice
                                    .CodicePericoloFase = perFaId

                                    .Descrizione = ris.Descrizione
                                    .Prevenzione = ris.Misure
                                    .Danno = ris.Danno
                                    .Probabilità = ris.Probabilità
                                    .Gravità = ris.Danno * ris.Probabilità
                                    .StrumentiSupporto = ris.StrumentiSupporto
                                    .Informazione = ris.Informazione
                                    .Formazione = ris.Formazione
                                    .Addestramento = ris.Addestramento
                                    .SorveglianzaSanitaria = ris.SorveglianzaSanitaria
                                    .SorveglianzaSanitariaDescrizione = ris.SorveglianzaSanitariaDescrizione
                                    .MisureMiglioramento = ris.MisureMiglioramento
                                    .TermineAttuazione = ris.TermineAttuazione
                                    .TerminaAttuazioneData = ris.TerminaAttuazioneData
                                    .Incaricati = ris.Incaricati
                                End With

                                Dim rischioFaseId As Integer = RischioFase.InserisciRischioFase(rischioF, dbCon)

                                'Carico il DPI associato al rischio facendo riferimento al dpi corrispondente alla famiglia
                                'corrente
                                Dim elencoDPI As List(Of DPIRischiSostanze) = DPIRischiSostanze.ListaDPIRischiSostanze(ris.Codice, dbCon)
                                ' The DPI rows come from DPIRischiSostanze, keyed by the
                                ' substance-risk code.
                                For Each dpi As DPIRischiSostanze In elencoDPI
                                    Dim dpiF As DPIFase = New DPIFase
                                    With dpiF
                                        .CodiceAzienda = fa.CodiceAzienda
                                        .CodiceFase = fa.Codice
                                        .CodiceFamiglia = fam.Codice
                                        .CodicePericolo = codPer
                                        .CodiceRischio = ris.Codice
                                        .CodicePericoloFase = perFaId
                                        .CodiceRischioFase = rischioFaseId

                                        .CodiceRischioDPI = dpi.Codice
                                        .CodiceDPI = dpi.CodiceDPI
                                        .Descrizione = dpi.Descrizione
                                    End With

                                    DPIFase.InserisciDPIFase(dpiF, dbCon)
                                Next
                            Next

                        End If
                    End If
                Loop
                ' Each family's reader is closed before the next family's query is run.
                reader.Close()
                cmd.Dispose()
            Next
            'Caso particolare: se nessuna delle famiglie quelle corrette allora inserisco la fase con la famiglia ALTRO ed un pericolo
            If elencoFamiglie.Count = 0 Then
                ' The fallback applies only when no family at all matches the material's subgroup.
                ' It stores a present row under the ALTRO family with no risks.
                Dim pericoloF As PericoloFase = New PericoloFase
                With pericoloF
                    .CodiceAzienda = fa.CodiceAzienda
                    .CodiceFase = fa.Codice
                    .CodiceFamiglia = Famiglia.CodiceFamigliaAltro
                    .CodicePericolo = -1
                    .Presente = True
                    .Descrizione = matrPr.Nome
                    .RiferimentoLegislativo = ""
                    .CodiceMateriaPrima = matrPr.Codice
                End With
                InserisciPericoloFase(pericoloF, dbCon)
            End If
        Catch ex As Exception
            ' Rows already written before the failure are not removed.
            esito = False
            MsgBox(ex.Message)
        End Try

        Return esito
    End Function


    Public Shared Function DettaglioPericoloFase(ByVal codPerFa As Integer, ByRef dbCon As OleDb.OleDbConnection) As PericoloFase
        ' Stays Nothing when no row has the given id. If several rows matched, the last one read
        ' would be returned.
        Dim perFase As PericoloFase = Nothing
        Dim query As String = "SELECT * FROM Pericoli_Fasi WHERE PerFaId = " & codPerFa
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
        Do While reader.Read()
            perFase = CaricaPericoloFase(reader)
        Loop
        reader.Close()
        cmd.Dispose()
        Return perFase
    End Function
    ''' <summary>
    ''' Columns are read by name, so any query whose rows are passed here must return all eleven
    ''' Pericoli_Fasi columns. A null column keeps the default value of the new object.
    ''' </summary>
    Private Shared Function CaricaPericoloFase(ByVal reader As OleDb.OleDbDataReader) As PericoloFase
        Dim perFase As PericoloFase = New PericoloFase
        With reader
            If reader("PerFaId") IsNot DBNull.Value Then perFase.Codice = reader("PerFaId")
            If reader("PerFaAzieCod") IsNot DBNull.Value Then perFase.CodiceAzienda = reader("PerFaAzieCod")
            If reader("PerFaFaId") IsNot DBNull.Value Then perFase.CodiceFase = reader("PerFaFaId")
            If reader("PerFaFamId") IsNot DBNull.Value Then perFase.CodiceFamiglia = reader("PerFaFamId")
            If reader("PerFaPerId") IsNot DBNull.Value Then perFase.CodicePericolo = reader("PerFaPerId")
            ' The column is assigned directly to a Boolean property, so it is expected to hold a
            ' yes/no value.
            If reader("PerFaPres") IsNot DBNull.Value Then perFase.Presente = reader("PerFaPres")
            If reader("PerFaNote") IsNot DBNull.Value Then perFase.Note = reader("PerFaNote")
            If reader("PerFaDes") IsNot DBNull.Value Then perFase.Descrizione = reader("PerFaDes")
            If reader("PerFaRifLeg") IsNot DBNull.Value Then perFase.RiferimentoLegislativo = reader("PerFaRifLeg")
            If reader("PerFaAttrId") IsNot DBNull.Value Then perFase.CodiceAttrezzatura = reader("PerFaAttrId")
            If reader("PerFaMaprId") IsNot DBNull.Value Then perFase.CodiceMateriaPrima = reader("PerFaMaprId")
        End With
        Return perFase
    End Function
    ''' <summary>
    ''' Returns the new PerFaId, or -1 if the insert throws. The object passed in is not given its
    ''' id, so callers must use the return value, as the insert passes in this class do.
    ''' </summary>
    Public Shared Function InserisciPericoloFase(ByRef perFa As PericoloFase, ByRef dbCon As OleDb.OleDbConnection) As Integer
        ' The id is taken from the current maximum before the INSERT runs. For example, a largest
        ' PerFaId of 41 makes this row 42.
        Dim result As Integer = GetCode(dbCon)
        Dim query As String = ""
        With perFa
            ' Descrizione, RiferimentoLegislativo and Note have their apostrophes doubled here and
            ' must not be Nothing. Presente is written as the text True
            ' or False.
            query = "INSERT INTO Pericoli_Fasi(PerFaId, PerFaAzieCod, PerFaFaId, PerFaFamId, PerFaPerId, " _
                & "PerFaPres, PerFaDes, PerFaRifLeg, PerFaNote, PerFaAttrId, PerFaMaprId) " _
                & "VALUES(" & result & "," & .CodiceAzienda & ", " & .CodiceFase _
                & "," & .CodiceFamiglia & "," & .CodicePericolo _
                & "," & .Presente & ",'" & .Descrizione.Replace("'", "''") & "','" & .RiferimentoLegislativo.Replace("'", "''") & "','" & .Note.Replace("'", "''") _
                & "'," & .CodiceAttrezzatura & "," & .CodiceMateriaPrima _
                & ")"
        End With
        ' Any failure of the statement is shown in a message box and not rethrown. Callers see
        ' only the -1 result.
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(query, dbCon)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            result = -1
        End Try
        cmd.Dispose()
        Return result
    End Function
    ''' <summary>
    ''' Switches the present flag of one row. The Boolean is concatenated as the text True or False.
    ''' Neither the risk rows nor the DPI rows of the hazard are changed.
    ''' </summary>
    Public Shared Function ModificaPericoloFaseStato(ByVal codPerFa As Integer, ByVal pres As Boolean, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim result As Boolean = False
        Dim query As String = "UPDATE Pericoli_Fasi SET PerFaPres = " & pres _
            & " WHERE PerFaId = " & codPerFa
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(query, dbCon)
        Try
            cmd.ExecuteNonQuery()
            result = True
        Catch ex As Exception
            MsgBox(ex.Message)
            result = False
        End Try

        cmd.Dispose()
        Return result
    End Function
    ''' <summary>
    ''' Replace is called before the Try, so a note of Nothing throws to the caller instead of
    ''' returning False. Apostrophes are doubled to keep the quoted literal intact.
    ''' </summary>
    Public Shared Function ModificaPericoloFaseNote(ByVal codPerFa As Integer, ByVal note As String, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim result As Boolean = False
        Dim query As String = "UPDATE Pericoli_Fasi SET PerFaNote = '" & note.Replace("'", "''") _
            & "' WHERE PerFaId = " & codPerFa
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(query, dbCon)
        Try
            cmd.ExecuteNonQuery()
            result = True
        Catch ex As Exception
            MsgBox(ex.Message)
            result = False
        End Try

        cmd.Dispose()
        Return result
    End Function
    ''' <summary>
    ''' Has the same precondition as the note update above: rifLeg must not be Nothing, since
    ''' Replace runs outside the Try.
    ''' </summary>
    Public Shared Function ModificaPericoloFaseRifLeg(ByVal codPerFa As Integer, ByVal rifLeg As String, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim result As Boolean = False
        Dim query As String = "UPDATE Pericoli_Fasi SET PerFaRifLeg = '" & rifLeg.Replace("'", "''") _
            & "' WHERE PerFaId = " & codPerFa
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(query, dbCon)
        Try
            cmd.ExecuteNonQuery()
            result = True
        Catch ex As Exception
            MsgBox(ex.Message)
            result = False
        End Try

        cmd.Dispose()
        Return result
    End Function
    ''' <summary>
    ''' Updates only the three text columns. The codes and the present flag are left unchanged.
    ''' </summary>
    Public Shared Function ModificaPericoloFase(ByVal perFa As PericoloFase, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim result As Boolean = False
        Dim query As String = ""
        With perFa
            query = "UPDATE Pericoli_Fasi SET PerFaDes = ?" _
                & ", PerFaRifLeg = ?" _
                & ", PerFaNote = ?" _
                & " WHERE PerFaId = ?"

        End With
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(query, dbCon)
        ' OleDb binds ? placeholders by position, not by name. These four calls must stay in the
        ' same order as the placeholders: description, reference, note, then id.
        cmd.Parameters.AddWithValue("?", perFa.Descrizione)
        cmd.Parameters.AddWithValue("?", perFa.RiferimentoLegislativo)
        cmd.Parameters.AddWithValue("?", perFa.Note)
        cmd.Parameters.AddWithValue("?", perFa.Codice)
        Try
            cmd.ExecuteNonQuery()
            result = True
        Catch ex As Exception
            MsgBox(ex.Message)
            result = False
        End Try

        cmd.Dispose()
        Return result
    End Function
    ''' <summary>
    ''' Deletes every hazard row of the phase that came from this equipment, together with its risks
    ''' and DPI. Each single delete reports its own errors, so the result is False only if the query
    ''' or the loop throws here.
    ''' </summary>
    Public Shared Function EliminaPericoloFaseAttrezzatura(ByVal codAttr As Integer, ByVal codFa As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim result As Boolean = True
        Try
            Dim query As String = ""
            Dim cmd As OleDb.OleDbCommand
            query = "SELECT PerFaId FROM Pericoli_Fasi WHERE PerFaFaId = " & codFa _
                    & " AND PerFaAttrId = " & codAttr
            cmd = New OleDb.OleDbCommand(query, dbCon)

            Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
            Do While reader.Read()
                Dim perFaId As Integer = -1
                ' Ids that are null or not positive are skipped. Each remaining id triggers three
                ' DELETE statements while this reader is still open.
                If reader("PerFaId") IsNot DBNull.Value Then perFaId = reader("PerFaId")
                If perFaId > 0 Then
                    EliminaPericoloFaseBackground(perFaId, dbCon)
                End If
            Loop
            reader.Close()
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
            result = False
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Works the same way for rows created from a raw material, matching on PerFaMaprId.
    ''' </summary>
    Public Shared Function EliminaPericoloFaseMateriaPrima(ByVal codMatPri As Integer, ByVal codFa As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim result As Boolean = True
        Try
            Dim query As String = ""
            Dim cmd As OleDb.OleDbCommand
            query = "SELECT PerFaId FROM Pericoli_Fasi WHERE PerFaFaId = " & codFa _
                    & " AND PerFaMaprId = " & codMatPri
            cmd = New OleDb.OleDbCommand(query, dbCon)

            Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
            Do While reader.Read()
                Dim perFaId As Integer = -1
                If reader("PerFaId") IsNot DBNull.Value Then perFaId = reader("PerFaId")
                If perFaId > 0 Then
                    EliminaPericoloFaseBackground(perFaId, dbCon)
                End If
            Loop
            reader.Close()
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
            result = False
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Asks for confirmation, with No as the default button. It returns False without deleting
    ''' anything when the user declines.
    ''' </summary>
    Public Shared Function EliminaPericoloFase(ByVal codPerFa As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim result As Boolean = False
        Dim msgRes As Integer = MsgBox("Eliminare il pericolo dalla fase?" & Environment.NewLine _
                                       & "L'operazione non è annullabile.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Richiesta Conferma")
        If msgRes = MsgBoxResult.Yes Then
            result = EliminaPericoloFaseBackground(codPerFa, dbCon)
        End If
        Return result
    End Function
    ''' <summary>
    ''' Deletes the hazard row first, then its risks and DPI by the same id, without asking for
    ''' confirmation. If an earlier statement throws, the later deletes are not attempted and the
    ''' result is False.
    ''' </summary>
    Public Shared Function EliminaPericoloFaseBackground(ByVal codPerFa As Integer, ByRef dbCon As OleDb.OleDbConnection) As Boolean
        Dim result As Boolean = False
        Dim query As String = "DELETE FROM Pericoli_Fasi WHERE PerFaId = " & codPerFa
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(query, dbCon)
        Try
            cmd.ExecuteNonQuery()

            'Elimino qualsiasi riferimento a rischi associabili a questa fase
            query = "DELETE FROM Rischi_Fasi WHERE RisFaPerFaId = " & codPerFa
            ' Child risks are found through RisFaPerFaId, the link set from perFaId when the rows
            ' were inserted.
            cmd = New OleDb.OleDbCommand(query, dbCon)
            cmd.ExecuteNonQuery()
            'Elimino qualsiasi riferimento a DPI associabili a questa fase
            query = "DELETE FROM DPI_Fasi WHERE DPIFaPerFaId = " & codPerFa
            ' Child DPI rows are found through DPIFaPerFaId, which carries the same hazard id.
            cmd = New OleDb.OleDbCommand(query, dbCon)
            cmd.ExecuteNonQuery()

            result = True
        Catch ex As Exception
            MsgBox(ex.Message)
            result = False
        End Try

        cmd.Dispose()
        Return result
    End Function
    ''' <summary>
    ''' Returns one more than the largest PerFaId. On an empty table, MAX is null, the result stays
    ''' 0, and the first id becomes 1.
    ''' </summary>
    Private Shared Function GetCode(ByRef dbCon As OleDb.OleDbConnection) As Integer
        Dim result As Integer = 0
        Dim query As String = "SELECT MAX(PerFaId) FROM Pericoli_Fasi"
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(query, dbCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
        Do While reader.Read()
            If Not reader.IsDBNull(0) Then
                result = reader.GetInt32(0)
            End If
        Loop
        reader.Close()
        cmd.Dispose()

        Return result + 1
    End Function

End Class
