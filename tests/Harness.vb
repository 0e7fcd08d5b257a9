' Test runner: runs every Public Sub Test* of every module named *Tests in this assembly, on an STA
' thread (the forms need it), and ends with the line "N passed, N failed".
Imports System.Reflection

Public Module Harness
    <STAThread()> _
    Public Function Main(ByVal args() As String) As Integer
        Dim passed, failed As Integer
        Dim kultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        For Each t As Type In GetType(Harness).Assembly.GetTypes()
            If Not t.Name.EndsWith("Tests") Then Continue For
            For Each m As MethodInfo In t.GetMethods(BindingFlags.Public Or BindingFlags.Static)
                If Not m.Name.StartsWith("Test") Then Continue For
                If args.Length > 0 AndAlso Array.IndexOf(args, t.Name & "." & m.Name) < 0 AndAlso Array.IndexOf(args, t.Name) < 0 Then Continue For
                ' Every test starts in the culture of the run, whatever the one before it left.
                Threading.Thread.CurrentThread.CurrentCulture = kultura
                Try
                    m.Invoke(Nothing, Nothing)
                    passed += 1
                    Console.WriteLine("PASS " & t.Name & "." & m.Name)
                Catch ex As TargetInvocationException
                    failed += 1
                    Console.WriteLine("FAIL " & t.Name & "." & m.Name & ": " & ex.InnerException.ToString())
                End Try
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Console.Out.Flush()
        ' Ends the process here: Mono's shutdown would finalize the fonts left, and libgdiplus was seen to
        ' abort there once (double free in GdipDeleteFont), after which Mono's crash report hung the run.
        KrajNaProces(If(failed > 0, 1, 0))
        Return If(failed > 0, 1, 0)
    End Function

    Private Declare Sub KrajNaProces Lib "libc" Alias "_exit" (ByVal status As Integer)
End Module

Public Module Assert
    Public Sub IsTrue(ByVal cond As Boolean, ByVal msg As String)
        If Not cond Then Throw New Exception("Expected true: " & msg)
    End Sub

    Public Sub AreEqual(ByVal expected As Object, ByVal actual As Object, ByVal msg As String)
        If Not Object.Equals(expected, actual) Then Throw New Exception(msg & ": expected <" & Convert.ToString(expected) & "> but was <" & Convert.ToString(actual) & ">")
    End Sub
End Module
