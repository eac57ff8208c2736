''' <summary>
''' A text box for decimal numbers written with a comma before the decimals, dots between thousands
''' and an optional symbol before or after the number, separated by a space. The Text getter strips
''' symbol and dots, so the key handlers and callers see a plain value such as "1234,50", while the
''' setter pads decimals and, outside OnEnter, adds dots and symbol back. OnEnter shows the plain
''' value for editing, OnKeyPress limits typing, OnLeave normalises the value and sets it again, and
''' OnValidating clears anything left invalid. Disabling covers the box with a TransparentPanel.
''' </summary>
Public Class TextBoxDecimal : Inherits TextBox

    ''' <summary>
    ''' whenEnter is true only while OnEnter writes Text, telling the setter to skip dots and
    ''' symbol; blnSelectAll lets only the first click after entering or a key press select the
    ''' whole text.
    ''' </summary>
    Private whenEnter As Boolean = False : Private blnSelectAll As Boolean = False : Private simbolo As String = ""
    Private prefisso As Boolean = True : Private decimalNum As Integer = 2 : Private allowSign As Boolean = False : Private enable As Boolean = True

    Property Enabled As Boolean
        Get
            Return enable
        End Get
        Set(value As Boolean)
            ' Disabling turns TabStop off and lays a panel over the box, so clicks land on the
            ' panel; each disable adds a new panel, and enabling disposes them all.
            enable = value
            Me.TabStop = value
            If Not value Then
                Me.BringToFront()
                Dim trPan As New TransparentPanel
                trPan.Dock = DockStyle.Fill
                Me.Controls.Add(trPan)
                trPan.BringToFront()
                Me.BringToFront()
                Me.BackColor = SystemColors.Control
            Else
                ' Disposing a child takes it out of Controls, so Controls(0) is the next one and
                ' the loop ends when none remain.
                Do While Me.Controls.Count > 0
                    Me.Controls(0).Dispose()
                Loop
                Me.Controls.Clear()
                Me.BackColor = SystemColors.Window
            End If
        End Set
    End Property

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not Me.ReadOnly Then
            ' Anything but a digit, backspace (8) or comma (44) is refused, except a minus (45)
            ' typed at the very start when AllowNegative is on.
            If Not IsNumeric(e.KeyChar) And Not (Asc(e.KeyChar) = 8) And Not (Asc(e.KeyChar) = 44) Then
                If Not allowSign Then e.Handled = True Else If Asc(e.KeyChar) <> 45 Then e.Handled = True Else If Me.SelectionStart > 0 Then e.Handled = True
            Else
                ' A comma is refused when no decimals are allowed, and a second comma is refused
                ' when one is already there.
                If decimalNum = 0 And Asc(e.KeyChar) = 44 Then
                    e.Handled = True
                ElseIf Text.Contains(",") Then
                    If Asc(e.KeyChar) = 8 Then
                        e.Handled = False     'BackSpace
                    ElseIf Asc(e.KeyChar) = 44 Then
                        e.Handled = True      'Virgola
                    Else
                        Dim lista As String() = Me.Text.Split(New Char() {","c})
                        ' Text here has no dots or symbol, so lista(1) is the decimal part. Once
                        ' it reaches DecimalNumber digits, more digits are refused when the
                        ' caret is after the comma.
                        If lista(1).Length = decimalNum AndAlso Me.SelectionStart > Me.Text.IndexOf(",") Then e.Handled = True

                    End If
                End If
                ' Typing over a selection empties the box first; with decimals allowed, any key
                ' but backspace becomes the whole new text and is marked handled so it isn't
                ' inserted twice. This runs even when the key was refused above, so the selection
                ' is still removed. MyBase.Text skips the padding done by the Text setter.
                If Me.SelectedText.Length > 0 Then
                    MyBase.Text = "" : If decimalNum > 0 AndAlso Asc(e.KeyChar) <> 8 Then MyBase.Text = e.KeyChar.ToString : e.Handled = True
                    Me.SelectionStart = MyBase.Text.Length
                End If
            End If
        End If
        ' Any key press re-arms OnClick, so the next click selects everything again.
        blnSelectAll = False
        MyBase.OnKeyPress(e)
    End Sub

    ''' <summary>
    ''' With 2 decimals, "007,5" loses its leading zeros to "7,5", ",5" becomes "0,5" and an empty
    ''' box becomes "0"; addDecimal then gives "7,50", "0,50" or "0,00", and the Text setter adds
    ''' dots and symbol.
    ''' </summary>
    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        Dim lTesto As String = Me.Text
        If lTesto.Length = 0 Then
            lTesto = "0"
        ElseIf Not lTesto.Equals("0") Then
            Dim lRipeti As Boolean = True
            Do While lRipeti
                Dim lCarattere As String = lTesto.Substring(0, 1)
                If lCarattere.Equals("0") And lTesto.Length > 1 Then
                    lTesto = lTesto.Substring(1, lTesto.Length - 1)
                Else
                    lRipeti = False
                End If
            Loop
            If lTesto.StartsWith(",") Then
                lTesto = "0" & lTesto
            End If
        End If
        lTesto = addDecimal(lTesto)
        Me.Text = lTesto
        If enable Then Me.BackColor = Color.White
        blnSelectAll = False
        MyBase.OnLeave(e)
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        Dim lTesto As String = Me.Text
        ' Reading Text drops symbol and dots, and writing it back with whenEnter set only pads
        ' decimals, so "€ 1.234,50" is edited as "1234,50".
        Me.Text = "" : whenEnter = True : Me.Text = lTesto : whenEnter = False
        If enable Then Me.BackColor = Color.LightBlue
        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        If Not blnSelectAll Then
            Me.SelectAll()
            blnSelectAll = True
        End If
        MyBase.OnClick(e)
    End Sub

    Overrides Property Text() As String
        Get
            Dim base_Testo As String = MyBase.Text
            ' With a symbol shown, the number is the second space-separated piece for a prefix and
            ' the first for a suffix; if the symbol isn't found, only the dots are removed.
            If (base_Testo.Length > 0) AndAlso ((simbolo.Length > 0) And base_Testo.Contains(simbolo)) Then
                Dim lista As String() = base_Testo.Split(New Char() {" "c})
                If prefisso Then base_Testo = lista(1) Else : base_Testo = lista(0)
            End If
            base_Testo = base_Testo.Replace(".", "")
            Return base_Testo
        End Get
        Set(ByVal value As String)
            If decimalNum > 0 Then value = addDecimal(value)
            If Not whenEnter Then value = addDot(value) : value = addSymbol(value)
            MyBase.Text = value
        End Set
    End Property

    Private Function addSymbol(ByVal testo As String) As String
        Dim ls_Testo As String = testo
        If (ls_Testo.Length > 0) AndAlso (simbolo.Length > 0) Then
            If prefisso Then
                ls_Testo = simbolo & " " & ls_Testo
            Else
                ls_Testo = ls_Testo & " " & simbolo
            End If
        End If
        Return ls_Testo
    End Function

    ''' <summary>
    ''' Pads the decimal part with zeros up to DecimalNumber and never shortens it: with 2 decimals,
    ''' "12" and "12," both become "12,00" and "12,5" becomes "12,50", while "12,345" stays. Empty
    ''' text stays empty.
    ''' </summary>
    Private Function addDecimal(ByVal testo As String) As String
        Dim ls_Testo As String = testo
        If ls_Testo.Length > 0 Then
            Dim lst_appo As String() = ls_Testo.Split(New Char() {","c})
            If lst_appo.Length = 1 Then
                'il testo non contiene i decimali
                If decimalNum > 0 Then
                    ls_Testo = ls_Testo & ","
                    For I As Integer = 1 To decimalNum
                        ls_Testo = ls_Testo & "0"
                    Next
                End If
            Else
                If lst_appo(1).Length = 0 Then
                    For I As Integer = 1 To decimalNum
                        ls_Testo = ls_Testo & "0"
                    Next
                Else
                    If lst_appo(1).Length < decimalNum Then
                        For I As Integer = lst_appo(1).Length To decimalNum - 1
                            ls_Testo = ls_Testo & "0"
                        Next
                    End If
                End If
            End If
        End If
        Return ls_Testo
    End Function

    ''' <summary>
    ''' Puts a dot every three digits of the integer part, counting from its right end. For
    ''' "-1234567,5" the sign is set aside, the loop takes "567" at index 6 and "234" at index 3 and
    ''' ends with lI_index at 0, so "1" goes in front to make "1.234.567", then ",5" and the sign
    ''' are added.
    ''' </summary>
    Private Function addDot(ByVal testo As String) As String
        Dim ls_Testo As String = testo
        Dim ls_Parte1 As String = ls_Testo, ls_Parte2 As String = "", ls_segno As String = ""
        If ls_Testo.Contains(",") Then
            Dim lst_appo As String() = ls_Testo.Split(New Char() {","c})
            ls_Parte1 = lst_appo(0) : ls_Parte2 = lst_appo(1)
        End If
        If ls_Parte1.Contains("-") Then
            ls_Parte1 = ls_Parte1.Replace("-", "") : ls_segno = "-"
        End If
        If ls_Parte1.Length > 3 Then
            Dim ls_newParte As String = ""
            Dim lI_index As Integer : For lI_index = ls_Parte1.Length - 1 To 3 Step -3
                ls_newParte = "." & ls_Parte1.Substring(lI_index - 2, 3) & ls_newParte
            Next
            ls_Testo = ls_Parte1.Substring(0, lI_index + 1) & ls_newParte
            If ls_Parte2.Length > 0 Then
                ls_Testo = ls_Testo & "," & ls_Parte2
            End If
        End If
        ' With three or fewer integer digits ls_Testo is still the input and keeps its own minus,
        ' so the sign is only added back to rebuilt text.
        If ls_segno.Length > 0 Then
            If Not ls_Testo.Contains("-") Then
                ls_Testo = ls_segno & ls_Testo
            End If
        End If
        Return ls_Testo
    End Function

    ''' <summary>
    ''' A new symbol or position is used from the next time Text is set; text already on screen is
    ''' not rewritten.
    ''' </summary>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Visible), ComponentModel.Category("Appearance"), ComponentModel.Description("Simbolo da aggiungere come prefisso o suffisso del valore numerico")>
    Property Symbol As String
        Get
            Return simbolo
        End Get
        Set(ByVal value As String)
            simbolo = value
        End Set
    End Property

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Visible), ComponentModel.Category("Appearance"), ComponentModel.Description("Specifica la posizione del simbolo: True per prefisso, False per suffisso")>
    Property Prefix As Boolean
        Get
            Return prefisso
        End Get
        Set(ByVal value As Boolean)
            prefisso = value
        End Set
    End Property

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Visible), ComponentModel.Category("Appearance"), ComponentModel.Description("Numero di decimali da considerare")>
    Property DecimalNumber As Integer
        Get
            Return decimalNum
        End Get
        Set(ByVal value As Integer)
            decimalNum = value
        End Set
    End Property

    ''' <summary>
    ''' When on, a minus is accepted only as the first character, both while typing and in
    ''' OnValidating.
    ''' </summary>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Visible), ComponentModel.Category("Appearance"), ComponentModel.Description("Consenti l'inserimento di numeri negativi")>
    Property AllowNegative As Boolean
        Get
            Return allowSign
        End Get
        Set(ByVal value As Boolean)
            allowSign = value
        End Set
    End Property

    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Enter in a single-line box is turned into Tab to move focus on, and its key-up is
            ' not passed to the base class.
            If Not Me.Multiline Then SendKeys.Send("{TAB}")
        Else
            MyBase.OnKeyUp(e)
        End If
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Checks the value without symbol and dots. Any character other than a digit, a comma or,
        ' with AllowNegative, a leading minus clears the box and cancels, keeping focus here.
        Dim containsChar As Boolean = False
        With Me.Text
            For lTempIndex As Integer = 0 To .Length - 1
                Dim lcarattere As String = .Chars(lTempIndex)
                Dim li_codice As Integer = .Chars(lTempIndex).GetHashCode
                If Not IsNumeric(lcarattere) Then
                    If Not lcarattere.Equals(",") And Not (allowSign And lTempIndex = 0 And lcarattere.Equals("-")) Then containsChar = True
                End If
            Next
        End With
        If containsChar Then
            Me.Text = ""
            e.Cancel = True
        Else
            MyBase.OnValidating(e)
        End If
    End Sub

End Class
