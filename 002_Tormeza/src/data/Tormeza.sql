-- Database di Tormeza (SQLite, letto tramite il sostituto di OleDb in stubs/OleDb).
-- Tipi: INTEGER = intero lungo, TEXT = testo, BOOLEAN = Sì/No (1/0), DATETIME = data/ora
-- ('yyyy-MM-dd HH:mm:ss'). L'ordine delle colonne conta: il codice legge per posizione.
-- Nessuna chiave esterna: il codice usa -1 e 0 come valori segnaposto. Le tabelle con chiave di testo
-- o doppia sono WITHOUT ROWID, così SELECT * le restituisce in ordine di chiave come Jet.

CREATE TABLE Opzioni (OpzCod INTEGER PRIMARY KEY, OpzRicAut BOOLEAN, OpzDVRStampaNoPres BOOLEAN,
    OpzAcqPwdDoc TEXT, OpzHideScannerGUI BOOLEAN, OzpAcquireColor BOOLEAN);
CREATE TABLE Acquirente (AcqCod INTEGER PRIMARY KEY, AcqDescr TEXT, AcqPIva TEXT, AcqCF TEXT, AcqTel1 TEXT,
    AcqTel2 TEXT, AcqFax TEXT, AcqMail TEXT);
CREATE TABLE Licenze (LicModCod INTEGER PRIMARY KEY, LicModLic TEXT);
CREATE TABLE Regioni (RegiCod TEXT PRIMARY KEY, RegiDes TEXT) WITHOUT ROWID;
CREATE TABLE Comuni (ComuCod TEXT PRIMARY KEY, ComuDes TEXT, ComuProv TEXT, ComuPreTel TEXT, ComuCap TEXT,
    ComuReg TEXT) WITHOUT ROWID;
CREATE TABLE Nazioni (NazCod INTEGER PRIMARY KEY, NazDescr TEXT);
CREATE TABLE Codici_Ateco2007 (AtecoCod TEXT PRIMARY KEY, AtecoDes TEXT, AtecoLiv TEXT) WITHOUT ROWID;
CREATE TABLE Tipologia_Contrattuale (TicoCod INTEGER PRIMARY KEY, TicoDes TEXT, TicoFile TEXT);
CREATE TABLE Allegati (AllCod INTEGER PRIMARY KEY, AllModCod INTEGER, AllNum INTEGER, AllDescr TEXT,
    AllFile TEXT, AllTipoCon BOOLEAN, AllLavoPart BOOLEAN, AllPres BOOLEAN);
CREATE TABLE Modulistica (ModuCod INTEGER PRIMARY KEY, ModuDescr TEXT, ModuDoc TEXT, ModuLav TEXT);
CREATE TABLE Modelli (ModCod INTEGER PRIMARY KEY, ModDescr TEXT, ModFile TEXT);
CREATE TABLE Revisioni (RevCod INTEGER PRIMARY KEY, RevModCod INTEGER, RevAzCod INTEGER, RevNum INTEGER,
    RevDescr TEXT, RevData DATETIME);
CREATE TABLE Legislazione (LegCod INTEGER PRIMARY KEY, LegData DATETIME, LegTipo TEXT, LegNumero TEXT,
    LegOggetto TEXT, LegFile TEXT, LegDefault BOOLEAN);
CREATE TABLE Famiglie (FamId INTEGER PRIMARY KEY, FamDescr TEXT, FamGruAttrCod INTEGER, FamSgruMaprCodGru TEXT);
CREATE TABLE Pericoli (PerId INTEGER PRIMARY KEY, PerDescr TEXT, PerLeg TEXT, PerFamId INTEGER,
    PerSgruAttrCodGru INTEGER, PerSgruMaprCodGru INTEGER);
CREATE TABLE Rischi (RisId INTEGER PRIMARY KEY, RisFamId INTEGER, RisNumFP INTEGER, RisPerId INTEGER,
    RisDescr TEXT, RisDanno INTEGER, RisProb INTEGER, RisMis TEXT, RisSupp TEXT, RisInfo BOOLEAN,
    RsiForma BOOLEAN, RisAdd BOOLEAN, RisSorv BOOLEAN, RisSorvDescr TEXT, RisMigl TEXT, RisAttuaz INTEGER,
    RisAttuazData DATETIME, RisIncaricati TEXT);
CREATE TABLE Gruppi_DPI (GruDPIId INTEGER PRIMARY KEY, GruDPIDescr TEXT);
CREATE TABLE DPI (DPIId INTEGER PRIMARY KEY, DPIGruDPIId INTEGER, DPINome TEXT, DPIDescr TEXT, DPIReq TEXT,
    DPIDur INTEGER, DPIUM TEXT);
CREATE TABLE DPI_Rischi (DPIRIId INTEGER PRIMARY KEY, DPIRisId INTEGER, DPIDescr TEXT, DPIDPIId INTEGER);
CREATE TABLE Gruppi_Attrezzature (GruAttrCod INTEGER PRIMARY KEY, GruAttrDes TEXT);
CREATE TABLE SottoGruppi_Attrezzature (SgruAttrCodGru INTEGER, SgruAttrCod INTEGER, SgruAttrDes TEXT,
    PRIMARY KEY (SgruAttrCodGru, SgruAttrCod)) WITHOUT ROWID;
CREATE TABLE Gruppi_DB_Attrezzature (GruAttrId INTEGER PRIMARY KEY, GruAttrDescr TEXT);
CREATE TABLE Attrezzi (AtrrId INTEGER PRIMARY KEY, AtrrGruAtrrId INTEGER, AtrrTipo INTEGER, AtrrNome TEXT,
    AtrrDescr TEXT, AtrrMisPrev TEXT, AtrrGruAttrCod INTEGER, AtrrSgruAttrCodGru INTEGER);
CREATE TABLE Rischi_Attrezzature (RisAttrId INTEGER PRIMARY KEY, RisAttrAttrId INTEGER, RisAttrDescr TEXT,
    RisAttrDanno INTEGER, RisAttrProb INTEGER, RisAttrTrasm BOOLEAN, RisAttrPart BOOLEAN, RisAttrMis TEXT,
    RisAttrSupp TEXT, RisAttrInfo BOOLEAN, RsiAttrForma BOOLEAN, RisAttrAdd BOOLEAN, RisAttrSorv BOOLEAN,
    RisAttrSorvDescr TEXT, RisAttrMigl TEXT, RisAttrAttuaz INTEGER, RisAttrAttuazData DATETIME,
    RisAttrIncaricati TEXT);
CREATE TABLE DPI_Rischi_Attrezzi (DPIRiAttrId INTEGER PRIMARY KEY, DPIRiAttrRisAttrId INTEGER,
    DPIRiAttrDescr TEXT, DPIRiAttrDPIId INTEGER);
CREATE TABLE Gruppi_DB_Sostanze (GruSostId INTEGER PRIMARY KEY, GruSostDescr TEXT);
CREATE TABLE Gruppi_Materie_Prime (GruMaprCod INTEGER PRIMARY KEY, GruMaprDes TEXT);
CREATE TABLE SottoGruppi_Materie_Prime (SgruMaprCodGru INTEGER PRIMARY KEY, SgruMaprDes TEXT);
CREATE TABLE Sostanze (SostId INTEGER PRIMARY KEY, SostGruSostId INTEGER, SostTipo INTEGER, SostNome TEXT,
    SostDescr TEXT, SostMisPrev TEXT, SostGruMaprCod INTEGER, SostSgruMaprCodGru INTEGER);
CREATE TABLE Rischi_Sostanze (RisSostId INTEGER PRIMARY KEY, RisSostSostId INTEGER, RisSostDescr TEXT,
    RisSostDanno INTEGER, RisSostProb INTEGER, RisSostTrasm BOOLEAN, RisSostPart BOOLEAN, RisSostMis TEXT,
    RisSostSupp TEXT, RisSostInfo BOOLEAN, RsiSostForma BOOLEAN, RisSostAdd BOOLEAN, RisSostSorv BOOLEAN,
    RisSostSorvDescr TEXT, RisSostMigl TEXT, RisSostAttuaz INTEGER, RisSostAttuazData DATETIME,
    RisSostIncaricati TEXT);
CREATE TABLE DPI_Rischi_Sostanze (DPIRiSostId INTEGER PRIMARY KEY, DPIRiSostRisSostId INTEGER,
    DPIRiSostDescr TEXT, DPIRiSostDPIId INTEGER);
CREATE TABLE Gruppi_DB_Mansioni (GruMansCod INTEGER PRIMARY KEY, GruManDescr TEXT);
CREATE TABLE SottoGruppi_DB_Mansioni (SoGruMansCod INTEGER PRIMARY KEY, SoGruGruMansCod INTEGER,
    SoGruManDescr TEXT);
CREATE TABLE Mans (MansCod INTEGER PRIMARY KEY, MansSoGruMansCod INTEGER, MansNome TEXT, MansDescr TEXT);
CREATE TABLE Gruppi_Mansioni (GruMansCod INTEGER PRIMARY KEY, GruMansDes TEXT);
CREATE TABLE Gruppi_Area (GruAreaCod INTEGER PRIMARY KEY, GruAreaDes TEXT);
CREATE TABLE Aziende (AzieCod INTEGER PRIMARY KEY, AzieRaso TEXT, AzieInd TEXT, AzieComuCod TEXT,
    AzieCap TEXT, AzieFraz TEXT, AzieCitta TEXT, AzieProv TEXT, AzieAttEconomica TEXT, AzieAtecoCod TEXT,
    AzieSeOpId INTEGER, AziePIva TEXT, AzieCofi TEXT, AzieTel TEXT, AzieFax TEXT, AziePlanFile TEXT);
CREATE TABLE Sedi_Operative (SeopId INTEGER PRIMARY KEY, SeopAzieCod INTEGER, SeopInd TEXT, SeopComuCod TEXT,
    SeopCap TEXT, SeopFraz TEXT, SeopCitta TEXT, SeopProv TEXT);
CREATE TABLE Anagrafica_Rapp_Legali (RaleId INTEGER PRIMARY KEY, RaleAzieCod INTEGER, RaleNome TEXT,
    RaleCittaNasc TEXT, RaleDataNasc DATETIME, RaleTel TEXT, RaleCell TEXT, RaleEmail TEXT);
CREATE TABLE Anagrafica_Medici (MediId INTEGER PRIMARY KEY, MediAzieCod INTEGER, MediNome TEXT,
    MediCittaNasc TEXT, MediDataNasc DATETIME, MediTel TEXT, MediCell TEXT, MediEmail TEXT,
    MediDataInizio DATETIME, MediDataFine DATETIME);
CREATE TABLE Lavoratori (LavoId INTEGER PRIMARY KEY, LavoAzieCod INTEGER, LavoNome TEXT, LavoCittaNasc TEXT,
    LavoDataNasc DATETIME, LavoTel TEXT, LavoCell TEXT, LavoEmail TEXT, LavoSwDatore BOOLEAN,
    LavoSwRSPP BOOLEAN, LavoSwASPP BOOLEAN, LavoDataDesignaRASPP DATETIME, LavoDataFineRASPP DATETIME,
    LavoSwDirigente BOOLEAN, LavoDataDesignaDirigente DATETIME, LavoDataFineDirigente DATETIME,
    LavoSwPreposto BOOLEAN, LavoDataDesignaPreposto DATETIME, LavoDataFinePreposto DATETIME,
    LavoSwPrimoSoccorso BOOLEAN, LavoDataDesignaSoccorso DATETIME, LavoDataFineSoccorso DATETIME,
    LavoAntincendio BOOLEAN, LavoDataDesignaAntincendio DATETIME, LavoDataFineAntincendio DATETIME,
    LavoRLST BOOLEAN, LavoDataDesignaRLST DATETIME, LavoDataFineRLST DATETIME, LavoDataComInpsRLST DATETIME,
    LavoRLSTIs BOOLEAN, LavoSesso TEXT, LavoNazCod INTEGER, LavoParlaIT INTEGER, LavoScriveIT INTEGER,
    LavoTicoCod INTEGER, LavoGravid BOOLEAN, LavoMans TEXT, LavoRSPPEst BOOLEAN);
CREATE TABLE Attestati_Lavoratori (AtlaId INTEGER PRIMARY KEY, AtlaDataEmi DATETIME, AtlaEnteEmi TEXT,
    AtlaDataScad DATETIME, AtlaLavoId INTEGER, AtlaType TEXT);
CREATE TABLE Formazione (FormCod INTEGER PRIMARY KEY, FormAzieCod INTEGER, FormType TEXT,
    FormOrgParDescr TEXT, FormOrgParInd TEXT, FormOrgPaCitta TEXT, FormSoggOrgDescr TEXT, FormSoggOrgInd TEXT,
    FormSoggOrgCitta TEXT, FormSoggOrgType TEXT, FormSoggAccrReg BOOLEAN, FormRespDescr TEXT,
    FormRespInd TEXT, FormRespCitta TEXT, FormDoc1Descr TEXT, FormDoc1Ind TEXT, FormDoc1Citta TEXT,
    FormDoc2Descr TEXT, FormDoc2Ind TEXT, FormDoc2Citta TEXT, FormDataInizio DATETIME, FormDataFine DATETIME,
    FormRLSCons BOOLEAN, FormLuogo TEXT, FormLuogoDescr TEXT, FormAIRis TEXT, FormPSGruAz TEXT);
CREATE TABLE OrganismiParitetici (OrgParCod INTEGER PRIMARY KEY, OrgParDescr TEXT, OrgParInd TEXT,
    OrgParCittà TEXT);
CREATE TABLE Aree_Lavoro (AreaId INTEGER PRIMARY KEY, AreAzieCod INTEGER, AreaNome TEXT, AreaDes TEXT,
    AreaCodGru INTEGER);
CREATE TABLE Attrezzature (AttrId INTEGER PRIMARY KEY, AttrAzieCod INTEGER, AttrCodGru INTEGER,
    AttrCodSgru INTEGER, AttrNome TEXT, AttrDes TEXT, AttrMamo TEXT, AttrMatr TEXT, AttrSwCEE BOOLEAN,
    AttrSwConforme BOOLEAN, AttrProcUt TEXT, AttrAtrrId INTEGER);
CREATE TABLE Materie_Prime (MaprId INTEGER PRIMARY KEY, MaprAzieCod INTEGER, MaprCodGru INTEGER,
    MaprCodSgru INTEGER, MaprNome TEXT, MaprDes TEXT, MaprProd TEXT, MaprSostId INTEGER, MaprProcUt TEXT);
CREATE TABLE Mansioni (MansId INTEGER PRIMARY KEY, MansAzieCod INTEGER, MansNome TEXT, MansDes TEXT,
    MansCodGru INTEGER);
CREATE TABLE Attività (AttId INTEGER PRIMARY KEY, AttAzieCod INTEGER, AttNome TEXT, AttDescr TEXT);
CREATE TABLE Fasi (FaId INTEGER PRIMARY KEY, FaAzieCod INTEGER, FaAttId INTEGER, FaFase TEXT, FaDescr TEXT,
    FaAree TEXT, FaAttr TEXT, FaMatPri TEXT, FaMans TEXT, FaNote TEXT);
CREATE TABLE Pericoli_Fasi (PerFaId INTEGER PRIMARY KEY, PerFaAzieCod INTEGER, PerFaFaId INTEGER,
    PerFaFamId INTEGER, PerFaPerId INTEGER, PerFaPres BOOLEAN, PerFaDes TEXT, PerFaRifLeg TEXT,
    PerFaNote TEXT, PerFaAttrId INTEGER, PerFaMaprId INTEGER);
CREATE TABLE Rischi_Fasi (RisFaId INTEGER PRIMARY KEY, RisFaAzieCod INTEGER, RisFaFaId INTEGER,
    RisFaFamId INTEGER, RisFaPerId INTEGER, RisFaRisId INTEGER, RisFaPerFaId INTEGER, RisFaDescr TEXT,
    RisFaMis TEXT, RisFaDanno INTEGER, RisFaProb INTEGER, RisFaGrav INTEGER, RisFaSupp TEXT,
    RisFaInfo BOOLEAN, RsiFaForma BOOLEAN, RisFaAdd BOOLEAN, RisFaSorv BOOLEAN, RisFaSorvDescr TEXT,
    RisFaMigl TEXT, RisFaAttuaz INTEGER, RisFaAttuazData DATETIME, RisFaIncaricati TEXT);
CREATE TABLE DPI_Fasi (DPIFaId INTEGER PRIMARY KEY, DPIFaAzieCod INTEGER, DPIFaFaId INTEGER,
    DPIFaFamId INTEGER, DPIFaPerId INTEGER, DPIFaRisId INTEGER, DPIFaPerFaId INTEGER, DPIFaRisFaId INTEGER,
    DPIFaDPIRIId INTEGER, DPIFaDPIId INTEGER, DPIFaDescr TEXT);
CREATE TABLE Documenti_Gruppi (GruCod TEXT PRIMARY KEY, GruDes TEXT) WITHOUT ROWID;
CREATE TABLE Documenti_Sottogruppi (SgruGruCod TEXT, SgruCod TEXT, SgruDes TEXT,
    PRIMARY KEY (SgruGruCod, SgruCod)) WITHOUT ROWID;
CREATE TABLE Documenti (DocuId INTEGER PRIMARY KEY, DocuCod TEXT, DocuDes TEXT, DocuSwPassword BOOLEAN,
    DocuSwDataScad BOOLEAN, DocuSwRiconsegna BOOLEAN, DocuNote TEXT, DocuGruCod TEXT, DocuSGruCod TEXT,
    DocuDupl BOOLEAN, DocuRichNote BOOLEAN, DocuUbicaz BOOLEAN, DocuDocuEnt TEXT, DocuSwDocuPriv BOOLEAN);
CREATE TABLE Movimenti_Acquisizione (MoacId INTEGER PRIMARY KEY, MoacOpeCod TEXT, MoacDataAdoc DATETIME,
    MoacOraAdoc DATETIME, MoacTipoAnag TEXT, MoacAnagCod INTEGER, MoacGruCod TEXT, MoacSGruCod TEXT,
    MoacDocuCod TEXT, MoacCausCod TEXT, MoacDes TEXT, MoacTipoAcq TEXT);
CREATE TABLE Documenti_Allegati (DalllId INTEGER PRIMARY KEY, DallTipoRec TEXT, DallEntCod INTEGER,
    DallDocuId INTEGER, DallTipoProt TEXT, DallNumProt INTEGER, DallAnno INTEGER, DallDataScad DATETIME,
    DallNomeFile TEXT, DallSwPassword BOOLEAN, DallMoacId INTEGER, DallUbicaz TEXT, DallNote TEXT,
    DallOrig TEXT, DallClieCod INTEGER, DallNumPolizza TEXT, DallNumSinistro TEXT, DallClicId INTEGER,
    DallTitoNumero INTEGER);

-- Righe che il programma legge soltanto
INSERT INTO Opzioni VALUES (1, 1, 1, '', 0, 0);
INSERT INTO Acquirente VALUES (1, '', '', '', '', '', '', '');

INSERT INTO Allegati VALUES (1, 1, 1, 'Planimetria dei luoghi di lavoro', '', 0, 0, 0);
INSERT INTO Allegati VALUES (2, 1, 2, 'Piano di emergenza ed evacuazione', '', 0, 0, 0);
INSERT INTO Allegati VALUES (3, 1, 3, 'Nomine e designazioni', '', 0, 0, 0);
INSERT INTO Allegati VALUES (4, 1, 4, 'Attestati di formazione', '', 0, 0, 0);
INSERT INTO Allegati VALUES (5, 1, 5, 'Verbale di consegna dei DPI', '', 0, 0, 0);
INSERT INTO Allegati VALUES (6, 1, 6, 'Tipologie contrattuali dei lavoratori', '', 1, 0, 0);
INSERT INTO Allegati VALUES (7, 1, 7, 'Lavoratrici in gravidanza, minori e stranieri', '', 0, 1, 0);

INSERT INTO Regioni VALUES ('01', 'Piemonte');
INSERT INTO Regioni VALUES ('02', 'Valle d''Aosta');
INSERT INTO Regioni VALUES ('03', 'Lombardia');
INSERT INTO Regioni VALUES ('04', 'Trentino-Alto Adige');
INSERT INTO Regioni VALUES ('05', 'Veneto');
INSERT INTO Regioni VALUES ('06', 'Friuli-Venezia Giulia');
INSERT INTO Regioni VALUES ('07', 'Liguria');
INSERT INTO Regioni VALUES ('08', 'Emilia-Romagna');
INSERT INTO Regioni VALUES ('09', 'Toscana');
INSERT INTO Regioni VALUES ('10', 'Umbria');
INSERT INTO Regioni VALUES ('11', 'Marche');
INSERT INTO Regioni VALUES ('12', 'Lazio');
INSERT INTO Regioni VALUES ('13', 'Abruzzo');
INSERT INTO Regioni VALUES ('14', 'Molise');
INSERT INTO Regioni VALUES ('15', 'Campania');
INSERT INTO Regioni VALUES ('16', 'Puglia');
INSERT INTO Regioni VALUES ('17', 'Basilicata');
INSERT INTO Regioni VALUES ('18', 'Calabria');
INSERT INTO Regioni VALUES ('19', 'Sicilia');
INSERT INTO Regioni VALUES ('20', 'Sardegna');

INSERT INTO Codici_Ateco2007 VALUES ('A', 'Agricoltura, silvicoltura e pesca', '1');
INSERT INTO Codici_Ateco2007 VALUES ('C', 'Attività manifatturiere', '1');
INSERT INTO Codici_Ateco2007 VALUES ('F', 'Costruzioni', '1');
INSERT INTO Codici_Ateco2007 VALUES ('41', 'Costruzione di edifici', '2');
INSERT INTO Codici_Ateco2007 VALUES ('G', 'Commercio all''ingrosso e al dettaglio', '1');
INSERT INTO Codici_Ateco2007 VALUES ('I', 'Attività dei servizi di alloggio e di ristorazione', '1');
INSERT INTO Codici_Ateco2007 VALUES ('M', 'Attività professionali, scientifiche e tecniche', '1');

INSERT INTO Nazioni VALUES (1, 'Italia');
INSERT INTO Nazioni VALUES (2, 'Albania');
INSERT INTO Nazioni VALUES (3, 'Francia');
INSERT INTO Nazioni VALUES (4, 'Germania');
INSERT INTO Nazioni VALUES (5, 'Marocco');
INSERT INTO Nazioni VALUES (6, 'Romania');

INSERT INTO Tipologia_Contrattuale VALUES (1, 'Tempo indeterminato', '');
INSERT INTO Tipologia_Contrattuale VALUES (2, 'Tempo determinato', '');
INSERT INTO Tipologia_Contrattuale VALUES (3, 'Apprendistato', '');
INSERT INTO Tipologia_Contrattuale VALUES (4, 'Lavoro somministrato', '');

INSERT INTO Modulistica VALUES (1, 'Nomina del RSPP', 'Nomina RSPP.doc', 'RSPP');
INSERT INTO Modulistica VALUES (2, 'Nomina del medico competente', 'Nomina medico competente.doc', 'Medico competente');
INSERT INTO Modulistica VALUES (3, 'Designazione degli addetti al primo soccorso', 'Designazione primo soccorso.doc', 'Addetti primo soccorso');
INSERT INTO Modulistica VALUES (4, 'Designazione degli addetti antincendio ed evacuazione', 'Designazione antincendio.doc', 'Addetti antincendio');
INSERT INTO Modulistica VALUES (5, 'Consegna dei DPI', 'Consegna DPI.doc', 'Lavoratori');
INSERT INTO Modulistica VALUES (6, 'Protocollo sanitario', 'Protocollo sanitario.doc', 'Medico competente');
INSERT INTO Modulistica VALUES (7, 'Convocazione a visita medica', 'Convocazione visita medica.doc', 'Lavoratori');
INSERT INTO Modulistica VALUES (8, 'Comunicazione del RLS', 'Comunicazione RLS.doc', 'RLS');
INSERT INTO Modulistica VALUES (9, 'Verbale di riunione periodica', 'Riunione periodica.doc', '');
INSERT INTO Modulistica VALUES (10, 'Nomina dei dirigenti', 'Nomina dirigenti.doc', 'Dirigenti');
INSERT INTO Modulistica VALUES (11, 'Informazione dei lavoratori', 'Informazione lavoratori.doc', 'Lavoratori');
INSERT INTO Modulistica VALUES (12, 'Organigramma della sicurezza', 'Organigramma sicurezza.doc', '');
INSERT INTO Modulistica VALUES (13, 'Nomina dei preposti', 'Nomina preposti.doc', 'Preposti');
INSERT INTO Modulistica VALUES (14, 'Nomina degli ASPP', 'Nomina ASPP.doc', 'ASPP');
INSERT INTO Modulistica VALUES (15, 'Datore di lavoro RSPP', 'Datore RSPP.doc', 'Datore di lavoro');
INSERT INTO Modulistica VALUES (16, 'Datore di lavoro addetto al primo soccorso', 'Datore primo soccorso.doc', 'Datore di lavoro');
INSERT INTO Modulistica VALUES (17, 'Datore di lavoro addetto antincendio', 'Datore antincendio.doc', 'Datore di lavoro');
INSERT INTO Modulistica VALUES (18, 'Datore di lavoro ASPP', 'Datore ASPP.doc', 'Datore di lavoro');
INSERT INTO Modulistica VALUES (19, 'Verbale di sopralluogo', 'Verbale sopralluogo.doc', '');

INSERT INTO Modelli VALUES (1, 'Verbale di consegna dei DPI', 'modulistica\Consegna DPI.doc');
INSERT INTO Modelli VALUES (2, 'Registro delle presenze ai corsi', 'Registro presenze.dat');
INSERT INTO Modelli VALUES (3, 'Segnalazione di infortunio', 'Segnalazione infortunio.dat');

INSERT INTO Legislazione VALUES (1, '2008-04-09 00:00:00', 'Decreto legislativo', '81', 'Tutela della salute e della sicurezza nei luoghi di lavoro', 'DLgs 81-2008.dat', 1);
INSERT INTO Legislazione VALUES (2, '2009-08-03 00:00:00', 'Decreto legislativo', '106', 'Disposizioni integrative e correttive del decreto legislativo 9 aprile 2008, n. 81', 'DLgs 106-2009.dat', 1);
INSERT INTO Legislazione VALUES (3, '1998-03-10 00:00:00', 'Decreto ministeriale', '', 'Criteri generali di sicurezza antincendio e per la gestione dell''emergenza nei luoghi di lavoro', 'DM 10-03-1998.dat', 1);
INSERT INTO Legislazione VALUES (4, '2003-07-15 00:00:00', 'Decreto ministeriale', '388', 'Regolamento sul pronto soccorso aziendale', 'DM 388-2003.dat', 1);

INSERT INTO Famiglie VALUES (1, 'Luoghi di lavoro', -1, '');
INSERT INTO Famiglie VALUES (2, 'Rischio elettrico', -1, '');
INSERT INTO Famiglie VALUES (3, 'Movimentazione manuale dei carichi', -1, '');
INSERT INTO Famiglie VALUES (4, 'Lavori in quota', 1, '');
INSERT INTO Famiglie VALUES (5, 'Utensili manuali', 6, '');
INSERT INTO Famiglie VALUES (6, 'Agenti chimici', -1, '1;2;3;');
INSERT INTO Famiglie VALUES (25, 'Altro', -1, '');

INSERT INTO Gruppi_Area VALUES (1, 'Area');
INSERT INTO Gruppi_Area VALUES (2, 'Reparto');
INSERT INTO Gruppi_Area VALUES (3, 'Luogo di Lavoro');
INSERT INTO Gruppi_Area VALUES (4, 'Altro');

INSERT INTO Gruppi_Attrezzature VALUES (1, 'Attrezzature per lavori in quota');
INSERT INTO Gruppi_Attrezzature VALUES (2, 'Impianti di servizio');
INSERT INTO Gruppi_Attrezzature VALUES (3, 'Attrezzature di lavoro - Impianti di produzione, apparecchi e macchinari fissi');
INSERT INTO Gruppi_Attrezzature VALUES (4, 'Attrezzature di lavoro - Apparecchi e dispositivi elettrici o ad azionamento non manuale trasportabili, portatili. Apparecchi termici trasportabili. Attrezzature in pressione trasportabili');
INSERT INTO Gruppi_Attrezzature VALUES (5, 'Attrezzature di lavoro - Altre attrezzature a motore');
INSERT INTO Gruppi_Attrezzature VALUES (6, 'Attrezzature di lavoro - Utensili manuali');
INSERT INTO Gruppi_Attrezzature VALUES (7, 'Altro');

INSERT INTO SottoGruppi_Attrezzature VALUES (1, 1, 'Scale portatili');
INSERT INTO SottoGruppi_Attrezzature VALUES (1, 2, 'Ponteggi');
INSERT INTO SottoGruppi_Attrezzature VALUES (2, 1, 'Impianto elettrico');
INSERT INTO SottoGruppi_Attrezzature VALUES (2, 2, 'Impianto di riscaldamento');
INSERT INTO SottoGruppi_Attrezzature VALUES (6, 1, 'Utensili da taglio');
INSERT INTO SottoGruppi_Attrezzature VALUES (6, 2, 'Utensili da percussione');

INSERT INTO Gruppi_Materie_Prime VALUES (1, 'Materie prime');
INSERT INTO Gruppi_Materie_Prime VALUES (2, 'Semilavorati');
INSERT INTO Gruppi_Materie_Prime VALUES (3, 'Sostanze chimiche');
INSERT INTO Gruppi_Materie_Prime VALUES (4, 'Prodotti di lavorazioni');
INSERT INTO Gruppi_Materie_Prime VALUES (5, 'Scarti di lavorazione');
INSERT INTO Gruppi_Materie_Prime VALUES (6, 'Altro');

INSERT INTO SottoGruppi_Materie_Prime VALUES (1, 'Solidi');
INSERT INTO SottoGruppi_Materie_Prime VALUES (2, 'Liquidi');
INSERT INTO SottoGruppi_Materie_Prime VALUES (3, 'Gas e vapori');
INSERT INTO SottoGruppi_Materie_Prime VALUES (4, 'Polveri');

INSERT INTO Gruppi_Mansioni VALUES (1, 'Mansione');
INSERT INTO Gruppi_Mansioni VALUES (2, 'Postazione');
INSERT INTO Gruppi_Mansioni VALUES (3, 'Altro');

INSERT INTO Gruppi_DPI VALUES (1, 'Protezione del capo');
INSERT INTO Gruppi_DPI VALUES (2, 'Protezione degli occhi e del viso');
INSERT INTO Gruppi_DPI VALUES (3, 'Protezione dell''udito');
INSERT INTO Gruppi_DPI VALUES (4, 'Protezione delle vie respiratorie');
INSERT INTO Gruppi_DPI VALUES (5, 'Protezione delle mani');
INSERT INTO Gruppi_DPI VALUES (6, 'Protezione dei piedi');
INSERT INTO Gruppi_DPI VALUES (7, 'Altro');

INSERT INTO Gruppi_DB_Attrezzature VALUES (1, 'Macchine');
INSERT INTO Gruppi_DB_Attrezzature VALUES (2, 'Utensili');
INSERT INTO Gruppi_DB_Attrezzature VALUES (3, 'Altro');

INSERT INTO Gruppi_DB_Sostanze VALUES (1, 'Sostanze pericolose');
INSERT INTO Gruppi_DB_Sostanze VALUES (2, 'Prodotti per la pulizia');
INSERT INTO Gruppi_DB_Sostanze VALUES (3, 'Altro');

INSERT INTO Gruppi_DB_Mansioni VALUES (1, 'Uffici');
INSERT INTO Gruppi_DB_Mansioni VALUES (2, 'Produzione');
INSERT INTO Gruppi_DB_Mansioni VALUES (3, 'Altro');

INSERT INTO SottoGruppi_DB_Mansioni VALUES (1, 1, 'Amministrazione');
INSERT INTO SottoGruppi_DB_Mansioni VALUES (2, 1, 'Commerciale');
INSERT INTO SottoGruppi_DB_Mansioni VALUES (3, 2, 'Officina');
INSERT INTO SottoGruppi_DB_Mansioni VALUES (4, 2, 'Magazzino');
