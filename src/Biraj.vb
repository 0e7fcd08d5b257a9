''' <summary>
''' Dials and hangs up a named dial-up connection through WinINet. The handle from InternetDial is
''' kept in Konekcijata, where zero means no connection is held. If a handle is held and the
''' registry reports an active remote connection, Zavrti reuses it. Otherwise it hangs up, dials
''' again unattended, and on any failure or exception clears the handle and returns NeSePovrzav.
''' ImaEksternaKonekcija is a plain flag that the dialing code does not read.
''' </summary>
Public Class Biraj
    Private Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Long
    Private Declare Function RegOpenKey Lib "advapi32.dll" Alias "RegOpenKeyA" (ByVal hKey As Integer, ByVal sSubKey As String, ByRef p2 As Integer) As Integer
    Private Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal sKeyValue As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Integer, ByRef nSizeData As Integer) As Integer

    Private Declare Function InternetDial Lib "wininet.dll" (ByVal hWnd As Integer, ByVal sConnectoid As String, ByVal dwFlags As Integer, ByRef lpdwConnection As Integer, ByVal dwReserved As Integer) As Integer
    Private Declare Function InternetHangUp Lib "wininet.dll" (ByVal dwConnection As Integer, ByVal dwReserved As Integer) As Integer

    ''' <summary>
    ''' Asks InternetDial to dial without prompting the user.
    ''' </summary>
    Private Const INTERNET_AUTODIAL_FORCE_UNATTENDED As Integer = 2
    Private Const ERROR_SUCCESS As Integer = 0
    Private Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Private bImaEksternaKonekcija As Boolean = False
    Private Konekcijata As Integer = 0

    Public Enum KonekcijaStatus
        SePovrzav = 0
        VekePovrzan = 1
        NeSePovrzav = 2
    End Enum
    Public Function Zavrti(ByVal hWnd As Integer, ByVal ImeKonekcija As String) As KonekcijaStatus
        Dim status As Integer
        status = 0
        Try 'da izgasni nekoe greski vo exception 
            If Konekcijata <> 0 Then 'najverojatno e otvorena nekoja 'konekcija
                If ProveriAktivnaKonekcija() Then
                    Return KonekcijaStatus.VekePovrzan
                End If
                Prekini()
            End If
            ' InternetDial returns 0 on success and writes the new handle into Konekcijata through
            ' its ByRef argument.
            status = InternetDial(hWnd, ImeKonekcija, INTERNET_AUTODIAL_FORCE_UNATTENDED, Konekcijata, 0)
            If status = 0 Then Return KonekcijaStatus.SePovrzav
        Catch ex As Exception
        End Try
        ' Reached on a non-zero dial status or an exception. Clearing the handle makes
        ' ImaAktivnaKonekcija report False.
        Konekcijata = 0
        Return KonekcijaStatus.NeSePovrzav
    End Function
    ''' <summary>
    ''' The handle is cleared even when the hang-up fails or throws, and Rez is not checked
    ''' afterwards.
    ''' </summary>
    Public Sub Prekini()
        Dim Rez As Integer = 0
        If Konekcijata = 0 Then Exit Sub
        Try
            Rez = InternetHangUp(Konekcijata, 0)
        Catch ex As Exception
            Rez = -1
        End Try
        Konekcijata = 0
    End Sub
    ReadOnly Property ImaAktivnaKonekcija() As Boolean
        Get
            If Konekcijata <> 0 Then Return True
            Return False
        End Get
    End Property
    Public Property ImaEksternaKonekcija() As Boolean
        Get
            Return bImaEksternaKonekcija
        End Get
        Set(ByVal Value As Boolean)
            bImaEksternaKonekcija = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads the DWORD "Remote Connection" under the RemoteAccess service key, and any non-zero
    ''' value counts as active. A failure to open or read the key gives False. The key is closed
    ''' only if it was opened.
    ''' </summary>
    Private Function ProveriAktivnaKonekcija() As Boolean
        Dim KluceviPatekaLng As Integer
        Dim Vrednost As Integer
        Dim Dolzina As Integer
        Dim Status As Integer
        Dim Konekt As Boolean = False

        ProveriAktivnaKonekcija = False  'Pretpostaviv deka ne ima aktivna nadvoresna konekcija

        Status = RegOpenKey(HKEY_LOCAL_MACHINE, "System\CurrentControlSet\Services\RemoteAccess", KluceviPatekaLng)

        If Status = ERROR_SUCCESS Then
            Vrednost = 0
            ' Len of an Integer is 4, the byte size passed as the data buffer length.
            Dolzina = Len(Vrednost)
            'Zemi go stinikot
            If RegQueryValueEx(KluceviPatekaLng, "Remote Connection", 0, 0, Vrednost, Dolzina) = 0 Then
                Konekt = (Vrednost <> 0)
                'Ima ili nema aktivna Dial-Up konkecija
            End If
            Status = RegCloseKey(KluceviPatekaLng)
        End If
        Return Konekt

    End Function
End Class
