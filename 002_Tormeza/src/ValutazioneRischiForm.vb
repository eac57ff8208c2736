Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ValutazioneRischiForm
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any Handles clause in this class bind to this button, and assigning a
    ''' different button to the field moves those handlers from the old one to the new one.
    ''' </summary>
    Friend WithEvents ButtonDocumenti As System.Windows.Forms.Button
    Friend WithEvents ButtonSalvaDoc As System.Windows.Forms.Button
    Friend WithEvents ButtonModDoc As System.Windows.Forms.Button
    Friend WithEvents buttonAcquisisciDoc As System.Windows.Forms.Button
    Friend WithEvents buttonEliminaDoc As System.Windows.Forms.Button
    ''' <summary>
    ''' Typed as DataGridViewColored instead of a plain DataGridView, so only an instance of that
    ''' type or a type derived from it can be assigned here.
    ''' </summary>
    Friend WithEvents dgvDocumentiLavoratori As DataGridViewColored
    ''' <summary>
    ''' These six text columns appear in a grid only after they are added to its Columns collection;
    ''' declaring them here places them in no grid.
    ''' </summary>
    Friend WithEvents DocId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocScad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocUbicaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbRSPPEsterno As ComboBox
    Friend WithEvents ButtonModulistica As System.Windows.Forms.Button
    Friend WithEvents ButtonFormazione As System.Windows.Forms.Button
    Friend WithEvents ButtonLavoratoreCopia As System.Windows.Forms.Button
    Friend WithEvents ButtonAttivitàCopia As System.Windows.Forms.Button
    Friend WithEvents ButtonFaseCopia As System.Windows.Forms.Button
    Friend WithEvents ButtonLavoratori As System.Windows.Forms.Button
    Friend WithEvents Label68 As System.Windows.Forms.Label
    ''' <summary>
    ''' Typed as TextBoxOnlyNumeric, so the field accepts only that type or a subclass of it.
    ''' </summary>
    Friend WithEvents txtRevNum As TextBoxOnlyNumeric
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents txtRevData As TextBoxAlfaNum
    Friend WithEvents ButtonAddRev As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonPlanimetriaDel As System.Windows.Forms.Button
    Friend WithEvents ButtonPlanimetriaAdd As System.Windows.Forms.Button
    Friend WithEvents PictureBoxPlanimetria As System.Windows.Forms.PictureBox
    Friend WithEvents txtPlanFile As TextBoxAlfaNum
    Friend WithEvents LabelNumLavo As System.Windows.Forms.Label
    ''' <summary>
    ''' Cells in an image column display pictures, so their values are images rather than strings.
    ''' </summary>
    Friend WithEvents ColumnValuta As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColumnElimina As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents FamId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnFamiglie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PerFaId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPericoli As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Cells in a check box column hold a check state rather than text.
    ''' </summary>
    Friend WithEvents PerFaPres As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColumnRifLeg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PerFaNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnRischi As System.Windows.Forms.DataGridViewTextBoxColumn

#Region " Variabili "
    ''' <summary>
    ''' A class-level Dim makes this Private to the form, and it stays Nothing until code assigns a
    ''' connection, so any use before then raises a NullReferenceException.
    ''' </summary>
    Dim dbCon As OleDbConnection
    Dim opz As Opzioni
    ''' <summary>
    ''' This reference and the three form references below also start as Nothing, so each form must
    ''' be created before it is shown or read.
    ''' </summary>
    Dim areeForm As AreeForm
    Dim attrForm As AttrezzatureForm
    Dim matPrimeForm As MateriePrimeForm
    Dim mansForm As MansioniForm
    ''' <summary>
    ''' Starts False, which gives a yes-or-no value beside selectedRowLavo, whose starting value of
    ''' 0 is also a valid row index.
    ''' </summary>
    Dim alreadySelectedLavo As Boolean
    ''' <summary>
    ''' This starts at 0, which is also the index of a grid's first row. The initial value alone
    ''' cannot tell "nothing selected" apart from "first row selected".
    ''' </summary>
    Dim selectedRowLavo As Integer
    ''' <summary>
    ''' This pair and the Fa pair below repeat the same shape: a flag that starts False next to a
    ''' row index that starts at 0.
    ''' </summary>
    Dim alreadySelectedAtt As Boolean
    Dim selectedRowAtt As Integer
    Dim alreadySelectedFa As Boolean
    Dim selectedRowFa As Integer
    ''' <summary>
    ''' This starts as Nothing, so the first comparison or use must allow for no previous node.
    ''' </summary>
    Dim previousSeletedNode As TreeNode

#End Region


End Class
