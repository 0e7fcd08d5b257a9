' Holds one row of the Oprema table in private fields and connects it to the BazaOpstObj hooks for
' loading, saving, deleting and validating. A load binds the key to the shared pl_PodigniMatic
' procedure in ParamPodigni, and Smesti then copies the returned columns into the fields. Inserts
' and updates each pick their own procedure but share one parameter list, built in ParamOpst.
' Property setters trim text, store a value only when it differs, and then call ObrabCepnat(True).
' DrugoReset and DodatnoRaise both raise DodeliOdObj, so listeners can re-read the fields.
Imports System.Data.SqlClient

Public Class BazaOprema
   Inherits BazaOpstObj
   Public Event DodeliOdObj()
   '==================================================================
   'GLOBALEN STATUS ZA CELATA VERTIKALA
   Private bSif_Oprema As String
   Private bIme As String
   Private bOpis As String
   Private bTekCena As Decimal
   Private bRokTraenjeMes As Integer
   Private pSif_Obuka As String
   '====================================================================================================
   '		OVA E POTREBNO SEKOGAS ZA VREMETO NA RAZVOJ
   Public Overrides Function InternoIme() As String
      Return "Oprema"
   End Function
   '====================================================================================================
   Protected Overrides Sub KlucReset()
      bSif_Oprema = ""
   End Sub
   '=============================================================================
   Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
      bSif_Oprema = Sifra
   End Sub
   '=============================================================================
   Public Overrides Sub DrugoReset()
      ' Clears the name, price, month count and description, and leaves the key to KlucReset. The
      ' event fires after the reset, so handlers see the emptied values.
      bIme = "" : bTekCena = 0 : bRokTraenjeMes = 0 : bOpis = ""
      PrazniTugiSifri()
      RaiseEvent DodeliOdObj()
   End Sub
   '=============================================================================
   Private Sub PrazniTugiSifri()
      '--------------------------------------------------------
   End Sub
   '=============================================================================
   Protected Overrides Sub DodatnoRaise()
      RaiseEvent DodeliOdObj()
   End Sub
   '====================================================================================================
   Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlCommand, ByRef pSif_Oprema As String)
      With MojCmd
         .CommandText = "pl_PodigniMatic"
         .Parameters.Clear()
         .Parameters.Add(New SqlParameter("@Sifra", pSif_Oprema))
         .Parameters.Add(New SqlParameter("@Tabela", "Oprema"))
      End With
   End Sub
   '====================================================================================================
   Protected Overrides Sub ParamNov(ByVal MojCmd As SqlCommand)  'dodavanje
      With MojCmd
         ' Insert and update differ only in the procedure name, and ParamOpst supplies the same
         ' five parameters to both.
         .CommandText = "pl_ZacuvajOprema"
         ParamOpst(MojCmd)
      End With
   End Sub
   '====================================================================================================
   Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlCommand)  'izmena
      With MojCmd
         .CommandText = "pl_IzmeniOprema"
         ParamOpst(MojCmd)
      End With
   End Sub
   '====================================================================================================
   Protected Sub ParamOpst(ByVal MojCmd As SqlCommand)
      With MojCmd
         ' Clearing first lets the same SqlCommand be reused after a load or an earlier save
         ' without leftover parameters. Values go out as stored: an empty Ime or Opis is sent as
         ' an empty string, not as NULL, and a zero price or month count is sent as 0.
         .Parameters.Clear()
         .Parameters.Add(New SqlParameter("@Sif_Oprema", bSif_Oprema))
         .Parameters.Add(New SqlParameter("@Ime", bIme))
         .Parameters.Add(New SqlParameter("@TekCena", bTekCena))
         .Parameters.Add(New SqlParameter("@RokTraenjeMes", bRokTraenjeMes))
         .Parameters.Add(New SqlParameter("@Opis", bOpis))
      End With

   End Sub
   '====================================================================================================
   Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlCommand)
      With MojCmd
         .CommandText = "pl_BrisiOprema"
         .Parameters.Add(New SqlParameter("@Sifra", bSif_Oprema))
      End With
   End Sub
   '=================================================================================================================
   '		OVA E VO PRINCIP OVAA FUNKCIJA ( AKO IMA SQL-STORED PROCEDURA ZA INSERT/UPDATE )
   Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlConnection) As Boolean
      Dim Tekst As String
      Dim PorNemaIme As String = resTek.GetString("nevneseno")
      Dim PorPole As String = resTek.GetString("pole")

      Tekst = ""
      ' An object in the Nedefiniran state fails at once with a fixed message, before any field is
      ' checked.
      If eSostojba = SostDataObj.Nedefiniran Then
         NasaGreska.Poraka = "Nedefiniran" : Return False
      End If
      ' Only the name is required. For example, with bIme empty the message is the nevneseno text,
      ' then the pole text, then the m-imenacpres text, joined with no separator, and the result
      ' is False. Price, month count and description are not checked.
      If bIme = "" Then
         Tekst = resTek.GetString("m-imenacpres")
      End If
      If Tekst <> "" Then
         NasaGreska.Poraka = PorNemaIme + PorPole + Tekst : Return False
      Else : Return True
      End If
   End Function

#Region " Clicka za polinja "
   '=================================================================================================================
   Protected Overrides Sub Smesti(ByVal sqlRead As SqlDataReader, ByVal DaliSifra As Boolean)
      Try
         ' With DaliSifra False, the key already in the object is kept and the Sif_Oprema column
         ' is not read.
         If DaliSifra Then bSif_Oprema = Convert.ToString(sqlRead("Sif_Oprema")).Trim
         bIme = Convert.ToString(sqlRead("Ime")).Trim
         bTekCena = Konv.ObjVoDec(sqlRead("TekCena"))
         bRokTraenjeMes = Konv.ObjVoInt(sqlRead("RokTraenjeMes"))
         bOpis = Konv.ObjVoStr(sqlRead("Opis"))

      Catch verr As System.Exception
         ' Any failure is shown and then swallowed. Fields read before the failing column keep
         ' their new values, the rest keep their old ones, and the caller gets no signal.
         MsgBox(verr.Message + verr.Source + verr.GetBaseException.ToString)
      End Try
   End Sub
   '---------------------------------------------------------------------------------------------------------
   Public ReadOnly Property Sif_Oprema() As String
      Get
         Return bSif_Oprema
      End Get
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property Ime() As String
      Get
         Return bIme
      End Get
      Set(ByVal Vrednost As String)
         Dim NovaVr As String = Trim(Vrednost)
         ' For example, setting " Pump " stores "Pump" and calls ObrabCepnat(True). Setting "Pump
         ' " afterwards trims to the same text, so nothing is stored or flagged.
         If NovaVr <> bIme Then bIme = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property TekCena() As Decimal
      Get
         Return bTekCena
      End Get
      Set(ByVal Vrednost As Decimal)
         Dim NovaVr As Decimal = Vrednost
         If NovaVr <> bTekCena Then bTekCena = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property RokTraenjeMes() As Integer
      Get
         Return bRokTraenjeMes
      End Get
      Set(ByVal Vrednost As Integer)
         Dim NovaVr As Integer = Vrednost
         ' No range check is made, so zero or negative month counts are stored like any other
         ' change.
         If NovaVr <> bRokTraenjeMes Then bRokTraenjeMes = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property Opis() As String
      Get
         Return bOpis
      End Get
      Set(ByVal Vrednost As String)
         Dim NovaVr As String = Trim(Vrednost)
         If NovaVr <> bOpis Then bOpis = NovaVr : ObrabCepnat(True)
      End Set
   End Property
#End Region
End Class
