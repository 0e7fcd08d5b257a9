' Runs the pl_PresmAvans and pl_PresmDrIsplati stored procedures on the shared connection cn,
' passing firm, period, code and an optional worker code. Each procedure has two overloads. One
' opens its own transaction and commits or rolls it back itself. The other takes the caller's
' transaction and leaves commit and rollback to the caller, so several calls can be grouped
' atomically. Every overload reports a failure by showing the exception message and returning
' False instead of throwing. cn must already be open, since BeginTransaction and ExecuteNonQuery
' need an open connection.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Public Class PresmAvans

    ''' <summary>
    ''' In this self-contained overload, the work is committed only if ExecuteNonQuery succeeds.
    ''' </summary>
    Public Shared Function ObrabotiAvansi(ByVal Sifra_Firma As String, ByVal Sif_Rabot As String, _
        ByVal GodMes As String, ByVal Sif_Zadr As String) As Boolean

        Dim cmdPres As New SqlCommand
        Dim trans As SqlTransaction

        Try
            ' If BeginTransaction itself fails, trans stays Nothing and the Catch block skips the
            ' rollback.
            trans = cn.BeginTransaction
            With cmdPres
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_PresmAvans"
                .Transaction = trans
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Firma", Sifra_Firma))
                .Parameters.Add(New SqlParameter("@GodMes", GodMes))
                .Parameters.Add(New SqlParameter("@Sif_Zadr", Sif_Zadr))
                ' An empty worker code is sent as DBNull, so the procedure receives NULL instead
                ' of an empty string; any other value passes through unchanged.
                .Parameters.Add(New SqlParameter("@Sifra_Rab", IIf(Sif_Rabot = "", _
                        DBNull.Value, Sif_Rabot)))
                .ExecuteNonQuery()
            End With
            trans.Commit()
            Return True
        Catch ex As Exception
            ' SqlTransaction.Connection becomes Nothing once the transaction has completed, so
            ' this guard avoids calling Rollback on a transaction that was already committed or
            ' rolled back.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            MessageBox.Show(ex.Message, "GRESKA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' In this enlisting overload, trans must belong to cn and still be active. When this returns
    ''' False the caller must roll it back, because nothing here does.
    ''' </summary>
    Public Shared Function ObrabotiAvansi(ByVal Sifra_Firma As String, ByVal Sif_Rabot As String, _
        ByVal GodMes As String, ByVal Sif_Zadr As String, ByRef trans As SqlTransaction) As Boolean

        Dim cmdPres As New SqlCommand

        Try
            With cmdPres
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_PresmAvans"
                .Transaction = trans
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Firma", Sifra_Firma))
                .Parameters.Add(New SqlParameter("@GodMes", GodMes))
                .Parameters.Add(New SqlParameter("@Sif_Zadr", Sif_Zadr))
                .Parameters.Add(New SqlParameter("@Sifra_Rab", IIf(Sif_Rabot = "", _
                        DBNull.Value, Sif_Rabot)))
                .ExecuteNonQuery()
            End With

            Return True
        Catch ex As Exception
            ' The message box appears before the caller sees the False result, so a caller
            ' grouping several calls in one transaction gets one box per failing call.
            MessageBox.Show(ex.Message, "GRESKA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    Public Shared Function ObrabotiDrIsplati(ByVal Sifra_Firma As String, ByVal Sif_Rabot As String, _
          ByVal GodMes As String, ByVal Sif_Isplata As String, ByVal Datum As Date, ByRef trans As SqlTransaction) As Boolean

        Dim cmdPres As New SqlCommand

        Try
            With cmdPres
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_PresmDrIsplati"
                .Transaction = trans
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Firma", Sifra_Firma))
                .Parameters.Add(New SqlParameter("@GodMes", GodMes))
                .Parameters.Add(New SqlParameter("@Sif_Isplata", Sif_Isplata))
                .Parameters.Add(New SqlParameter("@Datum", Datum))
                .Parameters.Add(New SqlParameter("@Sifra_Rab", IIf(Sif_Rabot = "", _
                        DBNull.Value, Sif_Rabot)))
                .ExecuteNonQuery()
            End With

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GRESKA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    Public Shared Function ObrabotiDrIsplati(ByVal Sifra_Firma As String, ByVal Sif_Rabot As String, _
  ByVal GodMes As String, ByVal Sif_Isplata As String) As Boolean

        Dim cmdPres As New SqlCommand
        Dim trans As SqlTransaction

        Try
            trans = cn.BeginTransaction

            With cmdPres
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_PresmDrIsplati"
                .Transaction = trans
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Firma", Sifra_Firma))
                .Parameters.Add(New SqlParameter("@GodMes", GodMes))
                .Parameters.Add(New SqlParameter("@Sif_Isplata", Sif_Isplata))
                .Parameters.Add(New SqlParameter("@Sifra_Rab", IIf(Sif_Rabot = "", _
                        DBNull.Value, Sif_Rabot)))
                .ExecuteNonQuery()
            End With

            trans.Commit()
            Return True
        Catch ex As Exception
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            MessageBox.Show(ex.Message, "GRESKA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
End Class
