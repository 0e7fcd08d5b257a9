' Watches the keyboard and mouse of the whole program. After MaxMinutesIdle minutes without
' activity it raises Idle, after WarningMinutes it raises Warning, each once per idle period;
' any activity starts a new period.
Public Class ActivityMonitor
    Implements IMessageFilter

    Public Property MaxMinutesIdle As Double
    Public Property WarningMinutes As Double

    Public Event Idle(ByVal sender As Object, ByVal e As EventArgs)
    Public Event Warning(ByVal sender As Object, ByVal e As EventArgs)

    Private WithEvents tmrProv As New System.Windows.Forms.Timer
    Private bZadnaAkt As Date = Now
    Private bJavenoIdle As Boolean
    Private bJavenoWarning As Boolean

    Public Sub New()
        Application.AddMessageFilter(Me)
        tmrProv.Interval = 250
        tmrProv.Start()
    End Sub

    Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        ' Key messages (WM_KEYDOWN..WM_SYSDEADCHAR) and mouse messages (WM_MOUSEMOVE..WM_MOUSEWHEEL).
        If (m.Msg >= &H100 AndAlso m.Msg <= &H107) OrElse (m.Msg >= &H200 AndAlso m.Msg <= &H20A) Then
            bZadnaAkt = Now
            bJavenoIdle = False
            bJavenoWarning = False
        End If
        Return False
    End Function

    Private Sub tmrProv_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrProv.Tick
        If MaxMinutesIdle <= 0 Then Return
        Dim Minuti As Double = (Now - bZadnaAkt).TotalMinutes
        If Not bJavenoWarning AndAlso Minuti >= WarningMinutes AndAlso WarningMinutes < MaxMinutesIdle Then
            bJavenoWarning = True
            RaiseEvent Warning(Me, EventArgs.Empty)
        End If
        If Not bJavenoIdle AndAlso Minuti >= MaxMinutesIdle Then
            bJavenoIdle = True
            RaiseEvent Idle(Me, EventArgs.Empty)
        End If
    End Sub

End Class
