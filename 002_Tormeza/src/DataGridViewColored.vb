Public Class DataGridViewColored
    Inherits System.Windows.Forms.DataGridView
    Public Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Mono binds a grid again when its handle is created and rebuilds the columns made from the
    ''' data source with default settings; the settings the code gave them are put back.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
        Dim prima As List(Of DataGridViewColumn) = Me.Columns.Cast(Of DataGridViewColumn)().ToList()
        MyBase.OnHandleCreated(e)
        For Each c As DataGridViewColumn In prima
            Dim n As DataGridViewColumn = Me.Columns(c.Name)
            If n IsNot Nothing AndAlso n IsNot c Then
                n.Visible = c.Visible : n.Width = c.Width : n.HeaderText = c.HeaderText
                n.SortMode = c.SortMode : n.DefaultCellStyle = c.DefaultCellStyle
            End If
        Next
    End Sub
    ''' <summary>
    ''' These styles and limits are set again on every paint, after the base drawing, so any value
    ''' given in the designer or by other code is overwritten.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Chiamare prima il metodo di base consente al codice di gestione 
        ' della classe base di eseguire la pittura.
        MyBase.OnPaint(e)

        Dim y As New DataGridViewCellStyle
        y.BackColor = Color.LightBlue
        ' A new style object asks for another paint: replacing an equal one would never end.
        If Not y.Equals(Me.AlternatingRowsDefaultCellStyle) Then Me.AlternatingRowsDefaultCellStyle = y
        Me.BackgroundColor = SystemColors.Control

        Me.AllowUserToAddRows = False
        Me.AllowUserToDeleteRows = False
        Me.AllowUserToResizeRows = False
        Me.MultiSelect = False

        Me.StandardTab = True
        Me.TabStop = False
    End Sub

End Class
