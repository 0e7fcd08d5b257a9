' Checks whether another copy of this program is already running and, if so, warns the user and
' returns True.
Option Strict On

Public Class AppNas
#Region "Aplikaciata se aktivira samo ednas"
    ' Ne e dozvoleno aplikacijata da se aktivira vo poveke istovremeni instanci na isto. 
    Public Shared Function DaliImaDrugiInstanciNaLokalnataMasina() As Boolean
        Dim localByName() As Process
        localByName = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
        ' The current process is itself in the list, so more than one entry means another copy is
        ' running.
        If localByName.Length > 1 Then
            MessageBox.Show("Programot veke e aktiviran na ovoj kompjuter." _
                & " Koristete go veke aktiviraniot program, ili restartirajte go kompjuterot.", "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return True
        Else
            Return False
        End If
    End Function
#End Region
End Class
