' Holds one row of the Opstini table, with its name, contract text, eight recipient codes, two
' markers and a city code, and connects it to the BazaOpstObj hooks for load, save, delete and
' validation. A load runs pl_PodigniMatic from ParamPodigni, and Smesti then copies the columns
' into the fields. Inserts and updates share ParamOpst, which turns empty codes into NULL, while
' reading turns NULL back into empty text, so an unset code survives a round trip. Setters trim,
' store only real changes, and call ObrabCepnat(True).
Imports System.Data.SqlClient

Public Class BazaOpstini
   Inherits BazaOpstObj
   Public Event DodeliOdObj()
   '==================================================================
   '   GLOBALEN STATUS ZA CELATA VERTIKALA
   Private bSif_Opstina As String
   Private bIme_Opstina As String
   Private bRed_Dogovor As String
   Private bSif_Prim_PD As String
   Private bSif_Prim_PIO As String
   Private bSif_Prim_Zdr As String
   Private bSif_Prim_Vrab As String
   Private bSif_Prim_DopolZdr As String
   Private bSif_Prim_Vodostop As String
   Private bSif_Prim_KomoraRM As String
   Private bSif_Prim_KomoraDr As String
   Private bOzn_FZO As String
   Private bOzn_PD As String
   ''' <summary>
   ''' Held as text even though it is sent to the database as an integer. ParamOpst converts it with
   ''' Konv.ObjVoInt, and Smesti reads it back with Convert.ToString.
   ''' </summary>
   Private bSifra_Grad As String

#Region " Tugi sifri-imiwa "
   ''' <summary>
   ''' These names are filled only by a load with ImeBridanoSifra set and are read-only to callers.
   ''' </summary>
   Private tImePrim_PD As String
   Private tImePrim_PIO As String
   Private tImePrim_Zdr As String
   Private tImePrim_Vrab As String
   Private tImePrim_DopolZdr As String
   Private tImePrim_Vodostop As String
   Private tImePrim_KomoraRM As String
   Private tImePrim_KomoraDr As String
   Private tImeGrad As String

#End Region
   '====================================================================================================
   '		OVA E POTREBNO SEKOGAS ZA VREMETO NA RAZVOJ
   Public Overrides Function InternoIme() As String
      Return "Opstini"
   End Function
   '====================================================================================================
   ' da vrati klucni-sifri na objektot(sekoj objekt ke go pregazi)
   Protected Overrides Sub KlucReset()
      bSif_Opstina = ""
   End Sub
   '=============================================================================
   Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
      bSif_Opstina = Sifra
   End Sub
   '=============================================================================
   ' da vrati drugi-sifri(Deklaracii) na objektot(sekoj objekt ke go pregazi)
   Public Overrides Sub DrugoReset()
      ' This clears the name, contract, recipient codes, markers, city code and looked-up recipient
      ' names, then raises DodeliOdObj. The key is left to KlucReset.
      bIme_Opstina = ""
      bRed_Dogovor = ""
      bSif_Prim_PD = ""
      bSif_Prim_PIO = ""
      bSif_Prim_Zdr = ""
      bSif_Prim_Vrab = ""
      bSif_Prim_DopolZdr = ""
      bSif_Prim_Vodostop = ""
      bSif_Prim_KomoraRM = ""
      bSif_Prim_KomoraDr = ""
      bOzn_FZO = ""
      bOzn_PD = ""
      bSifra_Grad = ""
      PrazniTugiSifri()
      RaiseEvent DodeliOdObj()
   End Sub
   '=============================================================================
#Region " Tugi sifri-imiwa "
   Private Sub PrazniTugiSifri()
      '--------------------------------------------------------
      tImePrim_PD = ""
      tImePrim_PIO = ""
      tImePrim_Zdr = ""
      tImePrim_Vrab = ""
      tImePrim_DopolZdr = ""
      tImePrim_Vodostop = ""
      tImePrim_KomoraRM = ""
      tImePrim_KomoraDr = ""
      tImeGrad = ""
      '---------------------------------------------------------
   End Sub
#End Region
   '=============================================================================

   '====================================================================================================
   Protected Overrides Sub DodatnoRaise()
      ' Raises the same event as DrugoReset, so one handler serves both a reset and whatever the
      ' base class signals through this hook.
      RaiseEvent DodeliOdObj()
   End Sub

   Protected Overrides Sub ParamNov(ByVal MojCmd As SqlCommand) 'dodavanje
      With MojCmd
         ' Insert and update differ only in the procedure name. Both bind the full field list, key
         ' included, through ParamOpst.
         .CommandText = "pl_ZacuvajOpstini"
         ParamOpst(MojCmd)
      End With
   End Sub

   Protected Overrides Sub ParamIzm(ByVal MojCmd As SqlCommand) 'izmena
      With MojCmd
         .CommandText = "pl_IzmeniOpstini"
         ParamOpst(MojCmd)
      End With
   End Sub

   '=================================================================================================================
   Protected Sub ParamOpst(ByVal MojCmd As SqlCommand)
      With MojCmd
         ' Clearing first drops any parameters left from ParamPodigni or an earlier save when the
         ' command is reused.
         .Parameters.Clear()
         .Parameters.Add(New SqlParameter("@Sif_Opstina", bSif_Opstina))
         .Parameters.Add(New SqlParameter("@Ime_Opstina", bIme_Opstina))
         .Parameters.Add(New SqlParameter("@Red_Dogovor", bRed_Dogovor))
         ' Each recipient code is sent as NULL when empty and as its text otherwise. For example,
         ' with bSif_Prim_PD "" the value is DBNull.Value, and with "A1" it is "A1". The name, the
         ' contract text and both markers get no such mapping and go out as empty strings.
         .Parameters.Add(New SqlParameter("@Sif_Prim_PD", IIf(bSif_Prim_PD = "", DBNull.Value, bSif_Prim_PD)))
         .Parameters.Add(New SqlParameter("@Sif_Prim_PIO", IIf(bSif_Prim_PIO = "", DBNull.Value, bSif_Prim_PIO)))
         .Parameters.Add(New SqlParameter("@Sif_Prim_Zdr", IIf(bSif_Prim_Zdr = "", DBNull.Value, bSif_Prim_Zdr)))
         .Parameters.Add(New SqlParameter("@Sif_Prim_Vrab", IIf(bSif_Prim_Vrab = "", DBNull.Value, bSif_Prim_Vrab)))
         .Parameters.Add(New SqlParameter("@Sif_Prim_DopolZdr", IIf(bSif_Prim_DopolZdr = "", DBNull.Value, bSif_Prim_DopolZdr)))
         .Parameters.Add(New SqlParameter("@Sif_Prim_Vodostop", IIf(bSif_Prim_Vodostop = "", DBNull.Value, bSif_Prim_Vodostop)))
         .Parameters.Add(New SqlParameter("@Sif_Prim_KomoraRM", IIf(bSif_Prim_KomoraRM = "", DBNull.Value, bSif_Prim_KomoraRM)))
         .Parameters.Add(New SqlParameter("@Sif_Prim_KomoraDr", IIf(bSif_Prim_KomoraDr = "", DBNull.Value, bSif_Prim_KomoraDr)))
         .Parameters.Add(New SqlParameter("@Ozn_FZO", bOzn_FZO))
         .Parameters.Add(New SqlParameter("@Ozn_PD", bOzn_PD))
         ' The city code goes out as NULL when empty and as an integer otherwise; for example,
         ' "12" becomes 12. Because IIf evaluates both arguments, Konv.ObjVoInt is still called on
         ' the empty string, and its result is then discarded.
         .Parameters.Add(New SqlParameter("@Sifra_Grad", IIf(bSifra_Grad = "", DBNull.Value, Konv.ObjVoInt(bSifra_Grad))))

      End With
   End Sub
   '=================================================================================================================
   Protected Overrides Sub ParamBrisi(ByVal MojCmd As SqlCommand)
      With MojCmd
         ' Deletion goes through the shared pl_BrisiMatic procedure, with the table named in
         ' @Tabela, while Oprema uses its own delete procedure. Only the key is bound.
         .CommandText = "pl_BrisiMatic"
         .Parameters.Add(New SqlParameter("@Sifra", bSif_Opstina))
         .Parameters.Add(New SqlParameter("@Tabela", "Opstini"))
      End With

   End Sub


   '=================================================================================================================
   '		OVA E VO PRINCIP OVAA FUNKCIJA ( AKO IMA SQL-STORED PROCEDURA ZA INSERT/UPDATE )
   Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As SqlConnection) As Boolean
      Dim ImaGreska As Boolean = False
      Dim Tekst, PorNemaIme As String
      PorNemaIme = resTek.GetString("nevneseno")
      Dim PorPole As String = resTek.GetString("pole")
      Tekst = ""
      ' A Nedefiniran object fails at once with a fixed text, before either required field is
      ' looked at.
      If eSostojba = SostDataObj.Nedefiniran Then
         NasaGreska.Poraka = "Nedefiniran" : Return False
      End If
      ' The name is checked before the key, and the ElseIf stops at the first gap, so each call
      ' reports only one problem. For example, with both fields empty the message is the
      ' nevneseno, pole and m-imeopstina texts joined, and the result is False. Once the name is
      ' filled, the same call reports m-sifopstina instead.
      If bIme_Opstina = "" Then
         Tekst = resTek.GetString("m-imeopstina")
         ImaGreska = True
      ElseIf bSif_Opstina = "" Then
         Tekst = resTek.GetString("m-sifopstina")
         ImaGreska = True
      End If
      If Tekst <> "" Or ImaGreska = True Then
         NasaGreska.Poraka = PorNemaIme + PorPole + Tekst : Return False
      Else : Return True
      End If

   End Function

   '=================================================================================================================
   Protected Overrides Sub Smesti(ByVal sqlRead As SqlDataReader, ByVal DaliSifra As Boolean)
      Try
         ' With DaliSifra False, the key already in the object is kept and the Sif_Opstina column
         ' is not read.
         If DaliSifra Then bSif_Opstina = Convert.ToString(sqlRead("Sif_Opstina")).Trim
         bIme_Opstina = Convert.ToString(sqlRead("Ime_Opstina")).Trim
         bRed_Dogovor = Convert.ToString(sqlRead("Red_Dogovor")).Trim
         ' Convert.ToString turns a database NULL into an empty string, so unset codes arrive as
         ' "". ParamOpst then sends them back as NULL on the next save.
         bSif_Prim_PD = Convert.ToString(sqlRead("Sif_Prim_PD")).Trim
         bSif_Prim_PIO = Convert.ToString(sqlRead("Sif_Prim_PIO")).Trim
         bSif_Prim_Zdr = Convert.ToString(sqlRead("Sif_Prim_Zdr")).Trim
         bSif_Prim_Vrab = Convert.ToString(sqlRead("Sif_Prim_Vrab")).Trim
         bSif_Prim_DopolZdr = Convert.ToString(sqlRead("Sif_Prim_DopolZdr")).Trim
         bSif_Prim_Vodostop = Convert.ToString(sqlRead("Sif_Prim_Vodostop")).Trim
         bSif_Prim_KomoraRM = Convert.ToString(sqlRead("Sif_Prim_KomoraRM")).Trim
         bSif_Prim_KomoraDr = Convert.ToString(sqlRead("Sif_Prim_KomoraDr")).Trim
         bOzn_FZO = Convert.ToString(sqlRead("Ozn_FZO")).Trim
         bOzn_PD = Convert.ToString(sqlRead("Ozn_PD")).Trim
         ' The city code is kept as trimmed text here, and the integer conversion happens only on
         ' save, in ParamOpst.
         bSifra_Grad = Convert.ToString(sqlRead("Sifra_Grad")).Trim

         ' The names are read with Konv.ObjVoStr. Without the flag they are emptied instead of
         ' kept, so they do not linger from a previously loaded record.
         If ImeBridanoSifra Then
            tImePrim_PD = Konv.ObjVoStr(sqlRead("ImePrim_PD"))
            tImePrim_PIO = Konv.ObjVoStr(sqlRead("ImePrim_PIO"))
            tImePrim_Zdr = Konv.ObjVoStr(sqlRead("ImePrim_Zdr"))
            tImePrim_Vrab = Konv.ObjVoStr(sqlRead("ImePrim_Vrab"))
            tImePrim_DopolZdr = Konv.ObjVoStr(sqlRead("ImePrim_DopolZdr"))
            tImePrim_Vodostop = Konv.ObjVoStr(sqlRead("ImePrim_Vodostop"))
            tImePrim_KomoraRM = Konv.ObjVoStr(sqlRead("ImePrim_KomoraRM"))
            tImePrim_KomoraDr = Konv.ObjVoStr(sqlRead("ImePrim_KomoraDr"))
         Else : PrazniTugiSifri()
         End If

      Catch verr As System.Exception
         ' Errors are shown and then swallowed. Fields read before the failing column hold new
         ' values, later ones keep their old values, and the caller gets no signal.
         MsgBox(verr.Message + verr.Source + verr.GetBaseException.ToString)
      End Try
   End Sub
   '=================================================================================================================
   Protected Overrides Sub ParamPodigni(ByVal MojCmd As SqlCommand, ByRef pSif_Opstina As String)
      With MojCmd
         ' The key passes through Sifrovnici.SifraAdj with the table name before it is bound, so
         ' @Sifra carries the key as it stands after that call.
         Sifrovnici.SifraAdj("Opstini", pSif_Opstina)
         .CommandText = "pl_PodigniMatic"
         ' Parameters are cleared after CommandText is set and before any are added, so nothing
         ' from an earlier save or delete reaches this call.
         .Parameters.Clear()
         .Parameters.Add(New SqlParameter("@Sifra", pSif_Opstina))
         .Parameters.Add(New SqlParameter("@Tabela", "Opstini"))
         ' @ImeBridanoSifra is sent only when ImeBridanoSifra is set, and Smesti reads the ImePrim_*
         ' columns under the same flag. The two checks must stay in step. If they differ, Smesti
         ' asks for columns the result may not carry, and the error ends in its message box.
         If ImeBridanoSifra Then .Parameters.Add(New SqlParameter("@ImeBridanoSifra", "D"))
      End With
   End Sub
   '---------------------------------------------------------------------------------------------------------
   Public ReadOnly Property Sif_Opstina() As String
      Get
         Return bSif_Opstina
      End Get
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property Ime_Opstina() As String
      Get
         Return bIme_Opstina
      End Get
      Set(ByVal Vrednost As String)
         Dim NovaVr As String = Trim(Vrednost)
         ' For example, setting " Centar " stores "Centar" and calls ObrabCepnat(True). Setting
         ' "Centar" again compares equal after trimming and changes nothing.
         If NovaVr <> bIme_Opstina Then bIme_Opstina = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property Red_Dogovor() As String
      Get
         Return bRed_Dogovor
      End Get
      Set(ByVal Vrednost As String)
         Dim NovaVr As String = Trim(Vrednost)
         If NovaVr <> bRed_Dogovor Then bRed_Dogovor = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property Sif_Prim_PD() As String
      Get
         Return bSif_Prim_PD
      End Get
      Set(ByVal Vrednost As String)
         Dim NovaVr As String = Trim(Vrednost)
         ' The recipient code setters accept any text. An empty or all-blank value trims to "" and
         ' is saved as NULL by ParamOpst.
         If NovaVr <> bSif_Prim_PD Then bSif_Prim_PD = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property Sif_Prim_PIO() As String
      Get
         Return bSif_Prim_PIO
      End Get
      Set(ByVal Vrednost As String)
         Dim NovaVr As String = Trim(Vrednost)
         If NovaVr <> bSif_Prim_PIO Then bSif_Prim_PIO = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property Sif_Prim_Zdr() As String
      Get
         Return bSif_Prim_Zdr
      End Get
      Set(ByVal Vrednost As String)
         Dim NovaVr As String = Trim(Vrednost)
         If NovaVr <> bSif_Prim_Zdr Then bSif_Prim_Zdr = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property Sif_Prim_Vrab() As String
      Get
         Return bSif_Prim_Vrab
      End Get
      Set(ByVal Vrednost As String)
         Dim NovaVr As String = Trim(Vrednost)
         If NovaVr <> bSif_Prim_Vrab Then bSif_Prim_Vrab = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property Sif_Prim_DopolZdr() As String
      Get
         Return bSif_Prim_DopolZdr
      End Get
      Set(ByVal Vrednost As String)
         Dim NovaVr As String = Trim(Vrednost)
         If NovaVr <> bSif_Prim_DopolZdr Then bSif_Prim_DopolZdr = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property Sif_Prim_Vodostop() As String
      Get
         Return bSif_Prim_Vodostop
      End Get
      Set(ByVal Vrednost As String)
         Dim NovaVr As String = Trim(Vrednost)
         If NovaVr <> bSif_Prim_Vodostop Then bSif_Prim_Vodostop = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property Sif_Prim_KomoraRM() As String
      Get
         Return bSif_Prim_KomoraRM
      End Get
      Set(ByVal Vrednost As String)
         Dim NovaVr As String = Trim(Vrednost)
         If NovaVr <> bSif_Prim_KomoraRM Then bSif_Prim_KomoraRM = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property Sif_Prim_KomoraDr() As String
      Get
         Return bSif_Prim_KomoraDr
      End Get
      Set(ByVal Vrednost As String)
         Dim NovaVr As String = Trim(Vrednost)
         If NovaVr <> bSif_Prim_KomoraDr Then bSif_Prim_KomoraDr = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property Ozn_FZO() As String
      Get
         Return bOzn_FZO
      End Get
      Set(ByVal Vrednost As String)
         Dim NovaVr As String = Trim(Vrednost)
         If NovaVr <> bOzn_FZO Then bOzn_FZO = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property Ozn_PD() As String
      Get
         Return bOzn_PD
      End Get
      Set(ByVal Vrednost As String)
         Dim NovaVr As String = Trim(Vrednost)
         If NovaVr <> bOzn_PD Then bOzn_PD = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public Property Sifra_Grad() As String
      Get
         Return bSifra_Grad
      End Get
      Set(ByVal Vrednost As String)
         Dim NovaVr As String = Trim(Vrednost)
         ' No numeric check happens here; the text is converted to an integer only when ParamOpst
         ' builds the save parameters.
         If NovaVr <> bSifra_Grad Then bSifra_Grad = NovaVr : ObrabCepnat(True)
      End Set
   End Property
   '---------------------------------------------------------------------------------------------------------
#Region " Tugi sifri-imiwa "
   ''' <summary>
   ''' This is empty unless the record was loaded with ImeBridanoSifra set.
   ''' </summary>
   Public ReadOnly Property ImePrim_PD() As String
      Get
         Return tImePrim_PD
      End Get
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public ReadOnly Property ImePrim_PIO() As String
      Get
         ' Like the other ImePrim properties it has no setter, and only Smesti and PrazniTugiSifri
         ' change its backing field.
         Return tImePrim_PIO
      End Get
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public ReadOnly Property ImePrim_Zdr() As String
      Get
         Return tImePrim_Zdr
      End Get
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public ReadOnly Property ImePrim_Vrab() As String
      Get
         Return tImePrim_Vrab
      End Get
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public ReadOnly Property ImePrim_DopolZdr() As String
      Get
         Return tImePrim_DopolZdr
      End Get
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public ReadOnly Property ImePrim_Vodostop() As String
      Get
         Return tImePrim_Vodostop
      End Get
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public ReadOnly Property ImePrim_KomoraRM() As String
      Get
         Return tImePrim_KomoraRM
      End Get
   End Property
   '---------------------------------------------------------------------------------------------------------
   Public ReadOnly Property ImePrim_KomoraDr() As String
      Get
         Return tImePrim_KomoraDr
      End Get
   End Property
   '---------------------------------------------------------------------------------------------------------

#End Region
End Class
