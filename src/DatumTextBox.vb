''' <summary>
''' A DateTimePicker that starts on today's date and checks, on validation, that the date lies
''' within a window of days around today, but only after the user typed into it or closed its
''' drop-down. Enter records the current value and clears the change flag. KeyPress and CloseUp set
''' that flag. Validating consumes the flag and, for an out-of-range date, beeps and restores the
''' recorded value.
''' </summary>
Public Class DatumTextBox
    Inherits DateTimePicker

    Private bDelOdKluc As Boolean
    Private bForsEnabled As Boolean = False
    Private bMaxNanazad As Integer = TekParam.MaxDniNanazad
    Private bMaxNanapred As Integer = TekParam.MaxDniNanapred
    ''' <summary>
    ''' Set by KeyPress and CloseUp and cleared by Enter and Validating, so an untouched value is
    ''' never range-checked.
    ''' </summary>
    Private bCepnat As Boolean = False
    ''' <summary>
    ''' Value captured on Enter, restored when a checked date is out of range.
    ''' </summary>
    Private bBeseDatum As Date
#Region "CTor"
    Public Sub New()
        MyBase.New()
        Me.SamoDatum()
    End Sub
    Public Enum OgranicuvanjaDatum
        Nema = 0
        Standardno = 1
        StandardnoBezIdni = 2
    End Enum
    Private bOgraniciDatum As OgranicuvanjaDatum = DatumTextBox.OgranicuvanjaDatum.Standardno
    Public Sub New(ByVal OgraniciDatum As OgranicuvanjaDatum)
        MyBase.New()
        Me.SamoDatum()
        bOgraniciDatum = OgraniciDatum
        ' Runs after the field initializers, so it replaces the TekParam limit and allows no
        ' future days.
        If bOgraniciDatum = DatumTextBox.OgranicuvanjaDatum.StandardnoBezIdni Then
            bMaxNanapred = 0
        End If
    End Sub
    Public Sub New(ByVal SoVreme As Boolean)
        MyBase.New()
        If SoVreme Then
            Me.Format = DateTimePickerFormat.Time
            Me.Value = Date.Today
        Else
            Me.SamoDatum()
        End If
    End Sub
    Public Sub New(ByVal SoVreme As Boolean, ByVal SoDatum As Boolean)
        MyBase.New()
        If SoVreme Then
            If SoDatum Then
                Me.Format = DateTimePickerFormat.Custom
                Me.CustomFormat = "dd.MM.yy HH:mm:ss"
            Else
                Me.Format = DateTimePickerFormat.Time
            End If
            Me.Value = Date.Today
        Else
            Me.SamoDatum()
        End If
    End Sub

    Private Sub SamoDatum()
        Me.Format = Windows.Forms.DateTimePickerFormat.Short
        ' CustomFormat is only used while Format is Custom, so the system short-date pattern is
        ' what shows here.
        Me.CustomFormat = "dd.MM.yy"
        Me.Value = Date.Today
    End Sub

#End Region

#Region "Properties"
    Public Property DelOdKluc() As Boolean
        Get
            DelOdKluc = bDelOdKluc
        End Get
        Set(ByVal Value As Boolean)
            bDelOdKluc = Value
        End Set
    End Property
    Public Property ForsEnabled() As Boolean
        Get
            ForsEnabled = bForsEnabled
        End Get
        Set(ByVal Value As Boolean)
            bForsEnabled = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting this after construction overrides the zero that StandardnoBezIdni imposes.
    ''' </summary>
    Public WriteOnly Property MaxNanapred() As Integer
        Set(ByVal Value As Integer)
            bMaxNanapred = Value
        End Set
    End Property

#End Region
    Private Sub DatumTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Marks Up and Down as handled so they do not step the selected date part.
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub DatumTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        ' Only typed edits are range-checked. A date picked from the drop-down sets the
        ' flag too, so it is checked as well.
        If bCepnat Then
            ' Cleared before the Nema exit, so a later validation without new edits is skipped.
            bCepnat = False
            If bOgraniciDatum = OgranicuvanjaDatum.Nema Then Exit Sub
            Dim dDanes As Date = Date.Today()
            ' Example: today is the 10th, bMaxNanazad is 5 and bMaxNanapred is 0; the 5th through
            ' the 10th pass, while the 4th or the 11th is rejected.
            If Me.Value < dDanes.AddDays(-bMaxNanazad) OrElse Me.Value > dDanes.AddDays(bMaxNanapred) Then
                Beep() : Beep() : Beep()
                ' e.Cancel stays false, so focus still leaves with the restored date.
                Me.Value = bBeseDatum
            End If
        End If
    End Sub

    Private Sub DatumTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        bCepnat = True
    End Sub

    Private Sub DatumTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        bCepnat = False
        bBeseDatum = Me.Value
    End Sub

    Private Sub DatumTextBox_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.CloseUp
        bCepnat = True

    End Sub
End Class
