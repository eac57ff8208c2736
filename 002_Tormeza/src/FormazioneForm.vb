' Declares the controls and state fields of a Windows Forms form: date and alphanumeric text
' boxes, two checked lists with companion check boxes, two sets of three radio buttons and a
' folder picker. It also holds a database connection, an options object, a Word application
' reference and a waiting form.
Imports System.IO
Imports System.Data.OleDb
Imports System.ComponentModel
Imports Tormeza.Documentale

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormazioneForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds components that the Windows Forms designer pattern disposes together with the form; as
    ''' a field it stays Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents fields let handlers in the same assembly bind to these controls through
    ''' Handles clauses, and assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents chkSelTuttiAI As System.Windows.Forms.CheckBox
    Friend WithEvents chkListAI As System.Windows.Forms.CheckedListBox
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents txtPSDataFine As Tormeza.TextDate
    Friend WithEvents txtPSDataInizio As Tormeza.TextDate
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents GroupBox51 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRespCittaPS As Tormeza.TextBoxAlfaNum
    Friend WithEvents txtRespIndPS As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents txtRespDescrPS As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents GroupBox54 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDoc1CittàPS As Tormeza.TextBoxAlfaNum
    Friend WithEvents txtDoc1IndPS As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents txtDoc1DescrPS As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents GroupBox55 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDoc2CittàPS As Tormeza.TextBoxAlfaNum
    Friend WithEvents txtDoc2IndPS As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents txtDoc2DescrPS As Tormeza.TextBoxAlfaNum
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents GroupBox56 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSelTuttiPS As System.Windows.Forms.CheckBox
    Friend WithEvents chkListPS As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox59 As System.Windows.Forms.GroupBox
    Friend WithEvents radioBassoAI As System.Windows.Forms.RadioButton
    Friend WithEvents radioMedioAI As System.Windows.Forms.RadioButton
    Friend WithEvents radioAltoAI As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox60 As System.Windows.Forms.GroupBox
    Friend WithEvents radioGruCPS As System.Windows.Forms.RadioButton
    Friend WithEvents radioGruBPS As System.Windows.Forms.RadioButton
    Friend WithEvents radioGruAPS As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Shows a folder picker; after ShowDialog returns OK, its SelectedPath holds the directory the
    ''' user chose.
    ''' </summary>
    Friend WithEvents foldDialog As System.Windows.Forms.FolderBrowserDialog

    ''' <summary>
    ''' Commands run through this OleDbConnection only after Open has been called on it, and it
    ''' keeps its database session until Close or Dispose.
    ''' </summary>
    Private dbCon As OleDbConnection
    Private opz As Opzioni   'Contiene la lista delle opzioni di Tormeza per reperire la connessione al database

    'Gestione documenti word
    Dim objWordApp As Microsoft.Office.Interop.Word.Application

    'Barra di avanzamento
    Private waitForm As WaitingForm

    'Path dei file
    'Documento comune dir - prep

End Class
