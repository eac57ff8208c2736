''' <summary>
''' A date field made of a text box, txtData, and a date picker, dtpData. The user types digits such
''' as ddMMyy or ddMMyyyy, and on leaving, txtData_Validating either rewrites them as dd/MM/yyyy or
''' clears the box and keeps focus. A date picked in dtpData is written as a short date string with
''' validation switched off, since that text already has slashes. OnEnter strips the slashes again
''' for editing, and Value parses whatever txtData holds.
''' </summary>
Public Class TextDate : Inherits UserControl

    Private trPan As New TransparentPanel
    Private whenEnter As Boolean = False : Private enable As Boolean = True

    Property Enabled As Boolean
        Get
            Return enable
        End Get
        Set(value As Boolean)
            enable = value
            Me.TabStop = value
            If Not value Then
                Me.BringToFront()
                trPan.Dock = DockStyle.Fill
                Me.Controls.Add(trPan)
                trPan.BringToFront()
                Me.BringToFront()
                Me.txtData.BackColor = SystemColors.Control
            Else
                ' One panel serves for the control's whole life; it is only removed, not disposed,
                ' so disabling can add it again.
                Me.Controls.Remove(trPan)
                Me.txtData.BackColor = SystemColors.Window
            End If
        End Set
    End Property

    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        Dim lTesto As String = txtData.Text
        txtData.Text = lTesto.Replace("/", "") : whenEnter = True : Me.Text = lTesto : whenEnter = False
        ' Only typed text is checked: a form closing under Mono validates every child, and the
        ' digits-only box would wipe a date shown with its slashes.
        txtData.CausesValidation = True
        If enable Then Me.txtData.BackColor = Color.LightBlue
        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        If enable Then Me.txtData.BackColor = Color.White
        MyBase.OnLeave(e)
    End Sub

    Private Sub dtpData_ValueChanged(sender As Object, e As System.EventArgs) Handles dtpData.ValueChanged
        txtData.Text = dtpData.Value.ToShortDateString()
        txtData.CausesValidation = False
    End Sub

    Private Sub txtData_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtData.Validating
        ' Needs at least six characters with no separators: two for the day, two for the month and
        ' the rest for the year.
        Dim lTesto As String = txtData.Text
        If lTesto.Length > 0 Then
            If lTesto.Length < 6 Then
                txtData.Text = "" : e.Cancel = True
            Else
                Try
                    Dim liGiorno As Integer = CInt(lTesto.Substring(0, 2))
                    Dim liMese As Integer = CInt(lTesto.Substring(2, 2))
                    Dim liAnno As Integer = CInt(lTesto.Substring(4, lTesto.Length - 4))
                    ' An out-of-range month also makes DaysInMonth throw below, so the Catch
                    ' clears the box as well.
                    If liMese < 1 Or liMese > 12 Then txtData.Text = "" : e.Cancel = True
                    ' A one-digit year gets the first two digits of the current year plus "0" in
                    ' front, and a two-digit year gets just those two digits; a three-digit year
                    ' gets a leading "2".
                    If liAnno.ToString.Length = 1 Then liAnno = Integer.Parse(DateAndTime.Today.Year.ToString.Substring(0, 2) & "0" & liAnno)
                    If liAnno.ToString.Length = 2 Then liAnno = Integer.Parse(DateAndTime.Today.Year.ToString.Substring(0, 2) & liAnno)
                    If liAnno.ToString.Length = 3 Then liAnno = Integer.Parse("2" & liAnno)
                    Dim liMaxGiorni As Integer = Date.DaysInMonth(liAnno, liMese)
                    If liGiorno < 1 Or liGiorno > liMaxGiorni Then txtData.Text = "" : e.Cancel = True
                    ' A valid date is written as dd/MM/yyyy, 10 characters.
                    If Not e.Cancel Then txtData.Text = Format(liGiorno, "00") & "/" & Format(liMese, "00") & "/" & Format(liAnno, "0000")
                Catch ex As Exception
                    txtData.Text = "" : e.Cancel = True
                End Try
            End If
        End If
        ' After a valid date the slashed text must not be validated again, since reading it as
        ' digits would fail and clear it; after a failure validation stays on.
        txtData.CausesValidation = e.Cancel
    End Sub

    ''' <summary>
    ''' Called when the picker loses focus: text with at least eight digits once slashes are removed
    ''' is rebuilt as dd/MM/yyyy from its first eight, and shorter text is left as it is.
    ''' </summary>
    Private Sub FormatDate()
        Dim strDate As String = txtData.Text.Replace("/", "")
        If strDate.Length < 8 Then Exit Sub
        txtData.Text = strDate.Substring(0, 2) & "/" & strDate.Substring(2, 2) & "/" & strDate.Substring(4, 4)
    End Sub

    Private Sub dtpData_Leave(sender As Object, e As System.EventArgs) Handles dtpData.Leave
        FormatDate()
    End Sub

    Property Value As Date
        Get
            ' Date.Parse follows the current culture; text that doesn't parse, empty included,
            ' gives the default Date, which the setter shows as an empty box.
            Dim returnd As Date = Nothing
            Try
                returnd = Date.Parse(txtData.Text)
            Catch ex As Exception
                returnd = Nothing
            End Try
            Return returnd
        End Get
        Set(value As Date)
            If value <> Nothing Then
                txtData.Text = value.ToShortDateString
            Else
                txtData.Text = ""
            End If
        End Set
    End Property

    Overrides Property Text As String
        Get
            Return txtData.Text
        End Get
        Set(value As String)
            ' Slashes are stripped only on entry (OnEnter): a date set by code keeps them, so that
            ' Value can read it back.
            txtData.Text = If(whenEnter, value.Replace("/", ""), value)
        End Set
    End Property

    ''' <summary>
    ''' Focus leaving either inner control is raised as the user control's own LostFocus.
    ''' </summary>
    Private Sub txtData_LostFocus(sender As Object, e As EventArgs) Handles txtData.LostFocus
        Me.OnLostFocus(e)
    End Sub

    Private Sub dtpData_LostFocus(sender As Object, e As EventArgs) Handles dtpData.LostFocus
        Me.OnLostFocus(e)
    End Sub

End Class
