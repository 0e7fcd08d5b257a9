' Supplies decimal percentage settings and one monthly amount, each read from a named parameter
' with a fallback. Every property looks up its key through TekParam.ZemiStr and converts the
' result with Konv.ObjVoDec. When the value is nonzero, the property stores it in the matching
' private field and returns it. A zero result returns the field instead, which holds the last
' nonzero value this instance read, or the initial value below if none has been read. Because zero
' counts as missing, a parameter deliberately set to 0 cannot override a nonzero fallback.
Option Explicit On


Option Strict On


Imports System
Imports System.ComponentModel
Imports System.Data.SqlClient
''' <summary>
''' Defines the <see cref="CProcenti" />
''' </summary>
Public Class CProcenti
    ''' <summary>
    ''' These are the fallbacks used until a nonzero parameter is read. Each getter overwrites its
    ''' field, so a later zero read returns the last stored parameter value rather than these
    ''' literals.
    ''' </summary>
    Dim bProc_PD1 As Decimal = 10
    Dim bProc_PD2 As Decimal = 8
    Dim bProc_PD3 As Decimal = 10
    Dim bProc_PIO As Decimal = 18
    Dim bProc_ZDR As Decimal = 7.5D
    Dim bProc_VRAB As Decimal = 1.4D
    ''' <summary>
    ''' Fields that start at 0 make their property return 0 until the parameter first yields a
    ''' nonzero value.
    ''' </summary>
    Dim bProc_Vodost As Decimal = 0
    Dim bProc_DopolZdr As Decimal = 0.5D
    Dim bProc_StopKom As Decimal = 0

    Dim bProc_Komora_dr As Decimal = 0

    Dim bMes_Pros_Plata As Decimal = 0

    ''' <summary>
    ''' For example, if the parameter reads 2.5, the field becomes 2.5 and 2.5 is returned. A later
    ''' read that gives 0 still returns 2.5.
    ''' </summary>
    Public ReadOnly Property Proc_Vodost() As Decimal
        Get
            ' The lookup is repeated on every read; a stored nonzero value is used only when this
            ' lookup converts to 0.
            Dim rez As Decimal = Konv.ObjVoDec(TekParam.ZemiStr("Proc_Vodost"))
            If rez <> 0 Then
                Me.bProc_Vodost = rez
                Return rez
            Else
                Return Me.bProc_Vodost
            End If
        End Get
    End Property
    Public ReadOnly Property Proc_DopolZdr() As Decimal
        Get
            Dim rez As Decimal = Konv.ObjVoDec(TekParam.ZemiStr("Proc_DopolZdr"))
            If rez <> 0 Then
                Me.bProc_DopolZdr = rez
                Return rez
            Else
                Return Me.bProc_DopolZdr
            End If
        End Get
    End Property
    Public ReadOnly Property Proc_StopKom() As Decimal
        Get
            Dim rez As Decimal = Konv.ObjVoDec(TekParam.ZemiStr("Proc_StopKom"))
            If rez <> 0 Then
                Me.bProc_StopKom = rez
                Return rez
            Else
                Return Me.bProc_StopKom
            End If
        End Get
    End Property

    ''' <summary>
    ''' With no nonzero parameter ever read, this returns the initial 10.
    ''' </summary>
    Public ReadOnly Property Proc_PD1() As Decimal
        Get
            Dim rez As Decimal = Konv.ObjVoDec(TekParam.ZemiStr("Proc_PD1"))
            If rez <> 0 Then
                Me.bProc_PD1 = rez
                Return rez
            Else
                Return Me.bProc_PD1
            End If
        End Get
    End Property

    Public ReadOnly Property Proc_PD2() As Decimal
        Get
            Dim rez As Decimal = Konv.ObjVoDec(TekParam.ZemiStr("Proc_PD2"))
            If rez <> 0 Then
                Me.bProc_PD2 = rez
                Return rez
            Else
                Return Me.bProc_PD2
            End If
        End Get
    End Property

    Public ReadOnly Property Proc_PD3() As Decimal
        Get
            Dim rez As Decimal = Konv.ObjVoDec(TekParam.ZemiStr("Proc_PD3"))
            If rez <> 0 Then
                Me.bProc_PD3 = rez
                Return rez
            Else
                Return Me.bProc_PD3
            End If
        End Get
    End Property

    Public ReadOnly Property Proc_PIO() As Decimal
        Get
            Dim rez As Decimal = Konv.ObjVoDec(TekParam.ZemiStr("Proc_PIO"))
            If rez <> 0 Then
                Me.bProc_PIO = rez
                Return rez
            Else
                Return Me.bProc_PIO
            End If
        End Get
    End Property


    Public ReadOnly Property Proc_ZDR() As Decimal
        Get
            Dim rez As Decimal = Konv.ObjVoDec(TekParam.ZemiStr("Proc_ZDR"))
            If rez <> 0 Then
                Me.bProc_ZDR = rez
                Return rez

            Else
                Return Me.bProc_ZDR
            End If
        End Get
    End Property

    Public ReadOnly Property Proc_VRAB() As Decimal
        Get
            Dim rez As Decimal = Konv.ObjVoDec(TekParam.ZemiStr("Proc_VRAB"))
            If rez <> 0 Then
                Me.bProc_VRAB = rez
                Return rez

            Else
                Return Me.bProc_VRAB
            End If
        End Get
    End Property

    Public ReadOnly Property Proc_Komora_dr() As Decimal
        Get
            Dim rez As Decimal = Konv.ObjVoDec(TekParam.ZemiStr("Proc_Komora_dr"))
            If rez <> 0 Then
                Me.bProc_Komora_dr = rez
                Return rez

            Else
                Return Me.bProc_Komora_dr
            End If
        End Get
    End Property

    ''' <summary>
    ''' Unlike the other properties, this key does not match the property name: it reads
    ''' "mesprosplata".
    ''' </summary>
    Public ReadOnly Property Mes_pros_Plata() As Decimal
        Get
            Dim rez As Decimal = Konv.ObjVoDec(TekParam.ZemiStr("mesprosplata"))
            If rez <> 0 Then
                Me.bMes_Pros_Plata = rez
                Return rez

            Else
                Return Me.bMes_Pros_Plata
            End If
        End Get
    End Property

End Class
