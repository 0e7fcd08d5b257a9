' Stand-in for SQL Server: the TDS wire format (packets, TYPE_INFO, values, tokens) that Program.vb speaks.
Imports System.IO
Imports System.Numerics
Imports System.Text

' The TYPE_INFO of a column, a parameter or an output value. Only the nullable N-types, the string and binary
' types, decimal, date, guid, image/text and sql_variant occur (Mono's SqlClient sends no fixed-length types).
Public Class TdsTip
    Public Tip As Byte, Dolz As Integer, Prec As Byte, Skala As Byte

    Public Sub New(tip As Byte, Optional dolz As Integer = 0, Optional prec As Integer = 0, Optional skala As Integer = 0)
        Me.Tip = tip : Me.Dolz = dolz : Me.Prec = CByte(prec) : Me.Skala = CByte(skala)
    End Sub

    ' varchar, char, nvarchar, nchar, text and ntext carry a collation.
    Public ReadOnly Property Tekstualen As Boolean
        Get
            Return Tip = &HA7 OrElse Tip = &HAF OrElse Tip = &HE7 OrElse Tip = &HEF OrElse Tip = &H23 OrElse Tip = &H63
        End Get
    End Property

    ' Types with a 2-byte maximum length (all >= 0x80); the length FFFF means a PLP (max) value.
    Public ReadOnly Property Plp As Boolean
        Get
            Return Tip >= &H80 AndAlso Dolz = &HFFFF
        End Get
    End Property

    ' The column type for a MariaDB column, from the .NET type MySqlConnector reports.
    Public Shared Function Za(tp As Type, golemina As Long, prec As Integer, skala As Integer) As TdsTip
        Select Case Type.GetTypeCode(tp)
            Case TypeCode.Boolean : Return New TdsTip(&H68, 1)
            Case TypeCode.Byte : Return New TdsTip(&H26, 1)
            Case TypeCode.SByte, TypeCode.Int16 : Return New TdsTip(&H26, 2)
            Case TypeCode.UInt16, TypeCode.Int32 : Return New TdsTip(&H26, 4)
            Case TypeCode.UInt32, TypeCode.Int64, TypeCode.UInt64 : Return New TdsTip(&H26, 8)
            Case TypeCode.Single : Return New TdsTip(&H6D, 4)
            Case TypeCode.Double : Return New TdsTip(&H6D, 8)
            Case TypeCode.Decimal
                ' MariaDB's computed decimals can have a scale the client can't turn into a .NET Decimal.
                skala = Math.Min(skala, 12)
                Return New TdsTip(&H6A, 17, Math.Max(skala + 1, Math.Min(prec, 38)), skala)
            Case TypeCode.DateTime : Return New TdsTip(&H6F, 8)
            Case TypeCode.String : Return New TdsTip(&HE7, If(golemina > 0 AndAlso golemina <= 4000, CInt(golemina) * 2, &HFFFF))
        End Select
        If tp Is GetType(Byte()) Then Return New TdsTip(&HA5, &HFFFF)
        If tp Is GetType(Guid) Then Return New TdsTip(&H24, 16)
        Return New TdsTip(&HE7, &HFFFF)
    End Function
End Class

' Reads a request payload: fields, TYPE_INFO and parameter values.
Public Class Citac
    Public ReadOnly b As Byte()
    Public p As Integer
    Public Shared ReadOnly Kodna As Encoding = Encoding.GetEncoding(1250)

    Public Sub New(podatoci As Byte())
        b = podatoci
    End Sub

    Public Function U8() As Integer
        p += 1
        Return b(p - 1)
    End Function

    Public Function U16() As Integer
        p += 2
        Return BitConverter.ToUInt16(b, p - 2)
    End Function

    Public Function I32() As Integer
        p += 4
        Return BitConverter.ToInt32(b, p - 4)
    End Function

    Public Function Bajti(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(b, p, r, 0, n)
        p += n
        Return r
    End Function

    Public Function Tekst(znaci As Integer) As String
        Return Encoding.Unicode.GetString(Bajti(2 * znaci))
    End Function

    Public Function BVar() As String
        Return Tekst(U8())
    End Function

    Public Function CitajTip() As TdsTip
        Dim t As New TdsTip(CByte(U8()))
        Select Case t.Tip
            Case &H28
            Case &H6A, &H6C : t.Dolz = U8() : t.Prec = CByte(U8()) : t.Skala = CByte(U8())
            Case &H22, &H23, &H63, &H62 : t.Dolz = I32()
            Case Is >= &H80 : t.Dolz = U16()
            Case Else : t.Dolz = U8()
        End Select
        ' The five collation bytes are skipped without being read. A varchar value sent with
        ' another collation is therefore still decoded as code page 1250, whereas SQL Server would
        ' use the collation given.
        If t.Tekstualen Then p += 5 ' the collation: the server's own, so the code page is known
        Return t
    End Function

    Public Function CitajVred(t As TdsTip) As Object
        Dim n As Integer
        If t.Plp Then
            p += 8
            If BitConverter.ToInt64(b, p - 8) = -1 Then Return DBNull.Value
            Dim ms As New MemoryStream
            n = I32()
            Do While n > 0
                ms.Write(Bajti(n), 0, n)
                n = I32()
            Loop
            Return Dekodiraj(t, ms.ToArray())
        End If
        Select Case t.Tip
            Case Is >= &H80
                n = U16()
                If n = &HFFFF Then Return DBNull.Value
            Case &H22, &H23, &H63, &H62
                n = I32()
                If n = -1 OrElse (n = 0 AndAlso t.Tip = &H62) Then Return DBNull.Value
            Case &H28
                n = U8()
                If n = 0 Then Return DBNull.Value
            Case Else
                n = U8()
                If n = 0 Then Return DBNull.Value
        End Select
        Return Dekodiraj(t, Bajti(n))
    End Function

    Private Shared Function Dekodiraj(t As TdsTip, d As Byte()) As Object
        Select Case t.Tip
            Case &H26
                Select Case d.Length
                    Case 1 : Return d(0)
                    Case 2 : Return BitConverter.ToInt16(d, 0)
                    Case 4 : Return BitConverter.ToInt32(d, 0)
                    Case Else : Return BitConverter.ToInt64(d, 0)
                End Select
            Case &H68 : Return d(0) <> 0
            Case &H6D : Return If(d.Length = 4, CDbl(BitConverter.ToSingle(d, 0)), BitConverter.ToDouble(d, 0))
            Case &H6F
                If d.Length = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(d, 0)).AddMinutes(BitConverter.ToUInt16(d, 2))
                Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(d, 0)).AddMilliseconds(Math.Round(BitConverter.ToInt32(d, 4) / 0.3))
            Case &H6A, &H6C
                Dim x(15) As Byte
                Array.Copy(d, 1, x, 0, d.Length - 1)
                Return New Decimal(BitConverter.ToInt32(x, 0), BitConverter.ToInt32(x, 4), BitConverter.ToInt32(x, 8), d(0) = 0, t.Skala)
            Case &H24 : Return New Guid(d)
            Case &H28 : Return DateTime.MinValue.AddDays(d(0) Or CInt(d(1)) << 8 Or CInt(d(2)) << 16)
            Case &H62
                ' sql_variant: base type, property bytes, then the value.
                Dim x(d.Length - 3 - d(1)) As Byte
                Array.Copy(d, 2 + d(1), x, 0, x.Length)
                Select Case d(0)
                    Case &H38 : Return BitConverter.ToInt32(x, 0)
                    Case &H7F : Return BitConverter.ToInt64(x, 0)
                    Case &HE7, &HEF : Return Encoding.Unicode.GetString(x)
                    Case &HA7, &HAF : Return Kodna.GetString(x)
                End Select
                ' Base types other than int, bigint and the four string types come back as NULL in
                ' this stub, unlike SQL Server, which accepts every sql_variant base type.
                Return DBNull.Value
            Case &HA5, &HAD, &H22 : Return d
            Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(d)
            Case Else : Return Kodna.GetString(d)
        End Select
    End Function
End Class

' Reads request messages from the socket and writes reply tokens, split into packets of the login's size.
Public Class TdsKanal
    Public Golem As Integer = 4096
    Public Shared ReadOnly Kolacija As Byte() = {&H1A, &H4, &HD0, 0, 0} ' Croatian_CI_AS: code page 1250
    Private ReadOnly tok As Stream
    Private ReadOnly buf As New MemoryStream

    Public Sub New(s As Stream)
        tok = s
    End Sub

    ' One whole message (several packets put together); Nothing when the client has gone.
    Public Function Citaj(ByRef tip As Integer, ByRef status As Integer) As Byte()
        Dim ms As New MemoryStream, h(7) As Byte, prv = True
        Do
            If Not Polno(h) Then Return Nothing
            Dim d((CInt(h(2)) << 8 Or h(3)) - 9) As Byte
            If Not Polno(d) Then Return Nothing
            If prv Then tip = h(0) : status = h(1) : prv = False
            ms.Write(d, 0, d.Length)
            If (h(1) And 1) <> 0 Then Return ms.ToArray()
        Loop
    End Function

    Private Function Polno(d As Byte()) As Boolean
        Dim n = 0
        Do While n < d.Length
            Dim r = tok.Read(d, n, d.Length - n)
            If r <= 0 Then Return False
            n += r
        Loop
        Return True
    End Function

    ' Sends the full packets in the buffer; with kraj also the rest, marked end of message.
    Public Sub Isprati(kraj As Boolean)
        Dim b = buf.GetBuffer(), n = CInt(buf.Length), pos = 0, max = Golem - 8, br = 1
        Do While n - pos > max OrElse (kraj AndAlso n > pos)
            Dim dl = Math.Min(max, n - pos)
            Dim h As Byte() = {4, CByte(If(kraj AndAlso n - pos <= max, 1, 0)), CByte((dl + 8) >> 8), CByte((dl + 8) And &HFF), 0, 51, CByte(br And &HFF), 0}
            tok.Write(h, 0, 8)
            tok.Write(b, pos, dl)
            pos += dl : br += 1
        Loop
        Buffer.BlockCopy(b, pos, b, 0, n - pos)
        buf.SetLength(n - pos)
        buf.Position = n - pos
    End Sub

    Public Sub U8(x As Integer)
        buf.WriteByte(CByte(x And &HFF))
    End Sub

    Public Sub U16(x As Integer)
        U8(x) : U8(x >> 8)
    End Sub

    Public Sub I32(x As Integer)
        Bajti(BitConverter.GetBytes(x))
    End Sub

    Public Sub I64(x As Long)
        Bajti(BitConverter.GetBytes(x))
    End Sub

    Public Sub Bajti(b As Byte())
        buf.Write(b, 0, b.Length)
    End Sub

    Public Sub BVar(s As String)
        U8(s.Length) : Bajti(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub Done(token As Integer, status As Integer, cmd As Integer, br As Long)
        U8(token) : U16(status) : U16(cmd) : I64(br)
    End Sub

    Public Sub Greska(broj As Integer, klasa As Integer, poraka As String, proc As String)
        If poraka.Length > 4000 Then poraka = poraka.Substring(0, 4000)
        U8(&HAA) : U16(4 + 1 + 1 + 2 + 2 * poraka.Length + 1 + 2 * 9 + 1 + 2 * proc.Length + 4)
        ' The state byte is always 1 in this stub, whereas SQL Server sends the state that belongs
        ' to the error raised.
        I32(broj) : U8(1) : U8(klasa)
        U16(poraka.Length) : Bajti(Encoding.Unicode.GetBytes(poraka))
        ' The server name is fixed text and the line number is always 1, whereas SQL Server names
        ' its instance and gives the line of the batch or procedure that raised the error.
        BVar("SqlServer") : BVar(proc) : I32(1)
    End Sub

    ' ENVCHANGE; znaci: the values are B_VARCHAR (length in characters), not B_VARBYTE.
    Public Sub Env(tip As Integer, nov As Byte(), star As Byte(), Optional znaci As Boolean = False)
        Dim d = If(znaci, 2, 1)
        U8(&HE3) : U16(3 + nov.Length + star.Length) : U8(tip)
        U8(nov.Length \ d) : Bajti(nov) : U8(star.Length \ d) : Bajti(star)
    End Sub

    Public Sub ReturnValue(red As Integer, ime As String, t As TdsTip, v As Object)
        U8(&HAC) : U16(red) : BVar(ime) : U8(1) : I32(0) : U16(1) : PisiTip(t) : PisiVred(t, v)
    End Sub

    Public Sub PisiTip(t As TdsTip)
        U8(t.Tip)
        Select Case t.Tip
            Case &H28
            Case &H6A, &H6C : U8(17) : U8(t.Prec) : U8(t.Skala)
            Case &H22, &H23, &H63, &H62 : I32(t.Dolz)
            Case Is >= &H80 : U16(t.Dolz)
            Case Else : U8(t.Dolz)
        End Select
        If t.Tekstualen Then Bajti(Kolacija)
    End Sub

    ' A value as the type wants it (output values come from MariaDB session variables, often as text).
    Private Shared Function Pretvori(v As Object, t As TdsTip) As Object
        If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
        Try
            Select Case t.Tip
                Case &H26 : Return Convert.ToInt64(Convert.ToDecimal(v))
                Case &H68 : Return Convert.ToDecimal(v) <> 0
                Case &H6D : Return Convert.ToDouble(v)
                Case &H6A, &H6C : Return Convert.ToDecimal(v)
                Case &H6F, &H28 : Return Convert.ToDateTime(v)
                Case &H24 : Return If(TypeOf v Is Guid, v, New Guid(v.ToString()))
                Case &HA5, &HAD, &H22 : Return If(TypeOf v Is Byte(), v, Encoding.UTF8.GetBytes(Convert.ToString(v)))
                Case &H62 : Return v
            End Select
            Dim s = If(TypeOf v Is Byte(), Encoding.UTF8.GetString(CType(v, Byte())), Convert.ToString(v))
            ' char(n) and nchar(n) come back blank-padded, as from SQL Server.
            If t.Tip = &HAF Then s = s.PadRight(t.Dolz)
            If t.Tip = &HEF Then s = s.PadRight(t.Dolz \ 2)
            Return s
        Catch ex As Exception
            ' A value that fails to convert is sent as NULL in this stub, whereas SQL Server would
            ' raise a conversion error instead of returning a value.
            Return DBNull.Value
        End Try
    End Function

    Public Sub PisiVred(t As TdsTip, v0 As Object)
        Dim v = Pretvori(v0, t), nul = IsDBNull(v)
        Select Case t.Tip
            Case &H26, &H68, &H6D, &H6F, &H6A, &H6C, &H24, &H28
                If nul Then U8(0) : Return
        End Select
        Select Case t.Tip
            Case &H26 : U8(t.Dolz) : buf.Write(BitConverter.GetBytes(CLng(v)), 0, t.Dolz)
            Case &H68 : U8(1) : U8(If(CBool(v), 1, 0))
            Case &H6D
                U8(t.Dolz)
                If t.Dolz = 4 Then Bajti(BitConverter.GetBytes(CSng(v))) Else Bajti(BitConverter.GetBytes(CDbl(v)))
            Case &H6F
                Dim d = CDate(v), dani = (d.Date - New DateTime(1900, 1, 1)).Days
                ' A date before 1753 is sent as NULL in this stub, whereas SQL Server refuses such
                ' a value for datetime with an out-of-range error.
                If d.Year < 1753 Then U8(0) : Return
                If t.Dolz = 4 Then
                    U8(4) : U16(dani) : U16(CInt(Math.Round(d.TimeOfDay.TotalMinutes)))
                Else
                    Dim tk = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                    If tk >= 25920000 Then dani += 1 : tk = 0
                    U8(8) : I32(dani) : I32(CInt(tk))
                End If
            Case &H6A, &H6C
                Dim d = Math.Round(CDec(v), Math.Min(CInt(t.Skala), 28)), bits = Decimal.GetBits(d)
                Dim m = (New BigInteger(bits(2) And &HFFFFFFFFL) << 64) + (New BigInteger(bits(1) And &HFFFFFFFFL) << 32) + New BigInteger(bits(0) And &HFFFFFFFFL)
                m *= BigInteger.Pow(10, Math.Max(0, t.Skala - ((bits(3) >> 16) And &HFF)))
                Dim x(15) As Byte, mb = m.ToByteArray()
                Array.Copy(mb, x, Math.Min(16, mb.Length))
                U8(17) : U8(If(d < 0, 0, 1)) : Bajti(x)
            Case &H24 : U8(16) : Bajti(CType(v, Guid).ToByteArray())
            Case &H28
                Dim n = (CDate(v).Date - DateTime.MinValue).Days
                U8(3) : U8(n) : U8(n >> 8) : U8(n >> 16)
            Case &H62
                If nul Then
                    I32(0)
                ElseIf Not TypeOf v Is String AndAlso IsNumeric(v) AndAlso Convert.ToDecimal(v) = Decimal.Truncate(Convert.ToDecimal(v)) Then
                    ' A whole number goes as sql_variant of int (bigint when it doesn't fit).
                    Dim x = Convert.ToInt64(v)
                    If x >= Integer.MinValue AndAlso x <= Integer.MaxValue Then
                        I32(6) : U8(&H38) : U8(0) : I32(CInt(x))
                    Else
                        I32(10) : U8(&H7F) : U8(0) : I64(x)
                    End If
                Else
                    Dim s = Encoding.Unicode.GetBytes(Convert.ToString(v))
                    I32(9 + s.Length) : U8(&HE7) : U8(7) : Bajti(Kolacija) : U16(8000) : Bajti(s)
                End If
            Case Else
                ' Strings and binaries.
                Dim b As Byte() = Nothing
                If Not nul Then
                    If TypeOf v Is Byte() Then
                        b = CType(v, Byte())
                    ElseIf t.Tip = &HA7 OrElse t.Tip = &HAF OrElse t.Tip = &H23 Then
                        b = Citac.Kodna.GetBytes(CStr(v))
                    Else
                        b = Encoding.Unicode.GetBytes(CStr(v))
                    End If
                End If
                If t.Plp Then
                    If nul Then I64(-1) : Return
                    I64(b.Length)
                    If b.Length > 0 Then I32(b.Length) : Bajti(b)
                    I32(0)
                ElseIf t.Tip >= &H80 Then
                    If nul Then U16(&HFFFF) : Return
                    U16(b.Length) : Bajti(b)
                Else
                    If nul Then I32(-1) : Return
                    I32(b.Length) : Bajti(b)
                End If
        End Select
    End Sub
End Class
