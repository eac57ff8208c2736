' A text box that turns light blue while focused and white when left, moves focus on Enter when
' single-line, and replaces the inherited Enabled with its own flag. Disabling does not disable
' the base control: it lays a child panel over the box and gives it the control color. Enabling
' disposes all child controls and restores the window color. The apostrophe flag is only stored
' and exposed here.
Imports System.ComponentModel

Public Class TextBoxAlfaNum
    Inherits System.Windows.Forms.TextBox
    Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

    End Sub

    Dim apostrofo As Boolean = True
    Dim enable As Boolean = True
    ''' <summary>
    ''' Shadows hides the base Enabled, so code that reaches this control through a TextBox or
    ''' Control reference sets the base property, not this one.
    ''' </summary>
    Shadows Property Enabled() As Boolean
        Get
            Return enable
        End Get
        Set(ByVal Value As Boolean)
            enable = Value
            Me.TabStop = Value
            If Value = False Then
                Me.BringToFront()
                Dim TP As New TransparentPanel
                TP.Dock = DockStyle.Fill
                Me.Controls.Add(TP)
                TP.BringToFront()
                Me.BringToFront()
                Me.BackColor = Color.FromKnownColor(KnownColor.Control)
            Else
                ' Children are disposed from the last index down, because disposing a control
                ' removes it from the collection and would shift the indexes of a forward loop.
                For i As Integer = Me.Controls.Count - 1 To 0 Step -1
                    Me.Controls(i).Dispose()
                Next
                Me.Controls.Clear()
                Me.BackColor = Color.FromKnownColor(KnownColor.Window)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The base handler is called, so the Enter event is raised.
    ''' </summary>
    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        ' Focus coloring is skipped while the flag is off, so the control color set when disabling
        ' stays.
        If enable Then
            Me.BackColor = Color.LightBlue
        End If
        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        If enable Then
            Me.BackColor = Color.White
        End If
        MyBase.OnLeave(e)
    End Sub

    <Category("Appearance"), Description("Flag che indica se gestire o meno l'apostrofo in fase di acquisizione del testo"), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
    Public Property HandleApostrophe() As Boolean
        Get
            Return apostrofo
        End Get

        Set(ByVal Value As Boolean)
            apostrofo = Value
        End Set

    End Property

    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' In a multiline box Enter moves nowhere. In either case Enter never reaches the base
        ' KeyUp handler.
        If (e.KeyCode = System.Windows.Forms.Keys.Enter) Then
            ' Simula il passaggio al controllo successivo nell'ordine di tabulazione.
            If Not MyBase.Multiline Then
                System.Windows.Forms.SendKeys.Send("{TAB}")
            End If
        Else
            MyBase.OnKeyUp(e)
        End If
    End Sub
End Class
