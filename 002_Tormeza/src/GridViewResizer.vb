''' <summary>
''' Modulo che raccoglie le utilità comuni ai form, richiamabili anche come Utility.X.
''' </summary>
Public Module Utility

    ''' <summary>
    ''' Racchiude tra parentesi quadre i caratteri speciali di un'espressione LIKE di un filtro
    ''' (DataTable.Select), così che il testo cercato valga lettera per lettera.
    ''' </summary>
    Public Function EscapeLike(ByVal valore As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(valore, "[\[\]*%]", "[$0]")
    End Function

    ''' <summary>
    ''' Indice della riga della griglia in cui la cella della colonna indicata vale valore, così
    ''' che dopo un ricaricamento si ritrovi il record per codice; 0 se nessuna riga lo contiene.
    ''' </summary>
    Public Function RigaConValore(ByVal dgv As DataGridView, ByVal colonna As String, ByVal valore As Object) As Integer
        Dim riga As Integer = 0
        For k As Integer = 0 To dgv.RowCount - 1
            If dgv.Rows(k).Cells(colonna).Value = valore Then riga = k
        Next
        Return riga
    End Function

    ''' <summary>
    ''' Adatta la larghezza delle colonne di una griglia alla sua larghezza attuale, partendo dalle
    ''' larghezze impostate per la larghezza di riferimento (quella del designer).
    ''' </summary>
    Public Class GridViewResizer

        ''' <summary>
        ''' Larghezza di base (per la larghezza di riferimento) e ultima larghezza applicata di una
        ''' colonna, conservate nel Tag della colonna.
        ''' </summary>
        Private Class LarghezzaColonna
            Public Base As Integer
            Public Applicata As Integer
        End Class

        ''' <summary>
        ''' Porta ogni colonna visibile a base * larghezza attuale / larghezza di riferimento. La
        ''' base è la larghezza della colonna al primo ridimensionamento, o quella che il chiamante
        ''' le ha dato dopo l'ultimo, così che i ridimensionamenti successivi non si sommino.
        ''' Con una larghezza di riferimento non positiva la griglia resta com'è.
        ''' </summary>
        ''' <param name="dgv">Griglia da ridimensionare</param>
        ''' <param name="referenceWidth">Larghezza della griglia per cui valgono le larghezze di base</param>
        Public Shared Sub Resize(ByVal dgv As DataGridView, ByVal referenceWidth As Integer)
            If dgv Is Nothing OrElse referenceWidth <= 0 Then Exit Sub

            For Each col As DataGridViewColumn In dgv.Columns
                If col.Visible Then
                    Dim l As LarghezzaColonna = TryCast(col.Tag, LarghezzaColonna)
                    If l Is Nothing OrElse col.Width <> l.Applicata Then
                        l = New LarghezzaColonna
                        l.Base = col.Width
                        col.Tag = l
                    End If
                    col.Width = Math.Max(col.MinimumWidth, CInt(CLng(l.Base) * dgv.Width \ referenceWidth))
                    l.Applicata = col.Width
                End If
            Next
        End Sub

    End Class

End Module
