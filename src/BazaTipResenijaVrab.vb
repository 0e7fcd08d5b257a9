''' <summary>
''' Holds one record of the "TipResenijaVrab" table, keyed by a string code and carrying a name, a
''' type and two text fields, Temp_Resenie and File_Resenie. Smesti loads the row, and ParamOpst
''' supplies the five parameters shared by the save and update procedures. Loading and deletion go
''' through the generic pl_PodigniMatic and pl_BrisiMatic procedures, which receive the table name
''' as a parameter. VoRed requires only the name, and every setter trims its input and calls
''' ObrabCepnat(True) only when the trimmed value differs from the stored one.
''' </summary>
Public Class BazaTipResenijaVrab
    Inherits BazaOpstObj

    Private bSif_TipResVrab As String
    Private bIme_TipResVrab As String
    Private bTemp_Resenie As String
    Private bTip As String
    Private bFile_Resenie As String
    Public Overrides Function InternoIme() As String
        Return "TipResenijaVrab"
    End Function

    Protected Overrides Sub KlucReset()
        Me.bSif_TipResVrab = ""
    End Sub

    Protected Overrides Sub SmestiKluc(ByVal Sifra As String)
        Me.bSif_TipResVrab = Sifra
    End Sub

    ''' <summary>
    ''' Clears all four non-key fields, then calls PrazniTugiSifri and raises DodeliOdObj, so
    ''' handlers see the emptied values; the key is cleared separately by KlucReset.
    ''' </summary>
    Public Overrides Sub DrugoReset()
        Me.bIme_TipResVrab = ""
        Me.bTemp_Resenie = ""
        Me.bFile_Resenie = ""
        Me.bTip = ""

        PrazniTugiSifri()
        RaiseEvent DodeliOdObj()
    End Sub

    Private Sub PrazniTugiSifri()
    End Sub

    Protected Overrides Sub DodatnoRaise()
        RaiseEvent DodeliOdObj()
    End Sub

    Protected Overrides Sub ParamPodigni(ByVal MojCmd As System.Data.SqlClient.SqlCommand, ByRef pSif_TipResVrab As String)
        With MojCmd
            Sifrovnici.SifraAdj("TipResenijaVrab", pSif_TipResVrab)
            .CommandText = "pl_PodigniMatic"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", pSif_TipResVrab))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "TipResenijaVrab"))
        End With
    End Sub

    Protected Overrides Sub ParamNov(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_ZacuvajTipResenijaVrab"
            ParamOpst(MojCmd)
        End With
    End Sub

    Protected Overrides Sub ParamIzm(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_IzmeniTipResenijaVrab"
            ParamOpst(MojCmd)
        End With
    End Sub
    ''' <summary>
    ''' Clears earlier parameters, then sends the key, name, Temp_Resenie, File_Resenie and Tip;
    ''' save and update get the identical list and differ only in the procedure name.
    ''' </summary>
    Protected Overloads Sub ParamOpst(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_TipResVrab", Me.bSif_TipResVrab))
            .Parameters.Add(New SqlClient.SqlParameter("@Ime_TipResVrab", Me.bIme_TipResVrab))
            .Parameters.Add(New SqlClient.SqlParameter("@Temp_Resenie", Me.bTemp_Resenie))
            .Parameters.Add(New SqlClient.SqlParameter("@File_Resenie", Me.bFile_Resenie))
            .Parameters.Add(New SqlClient.SqlParameter("@Tip", Me.bTip))
        End With
    End Sub

    ''' <summary>
    ''' Adds the key and the table name for the generic delete procedure, in the same pair form that
    ''' loading uses.
    ''' </summary>
    Protected Overrides Sub ParamBrisi(ByVal MojCmd As System.Data.SqlClient.SqlCommand)
        With MojCmd
            .CommandText = "pl_BrisiMatic"
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra", Me.bSif_TipResVrab))
            .Parameters.Add(New SqlClient.SqlParameter("@Tabela", "TipResenijaVrab"))
        End With
    End Sub

    ''' <summary>
    ''' Returns "Nedefiniran" for an undefined object; otherwise an empty name yields the
    ''' "nevneseno", "pole" and "m-imenacpres" texts joined together, while Tip and the two file
    ''' fields may stay empty.
    ''' </summary>
    Public Overrides Function VoRed(ByRef NasaGreska As Greski, ByVal cnTek As System.Data.SqlClient.SqlConnection) As Boolean
        Dim NevnesenoPole As String = resTek.GetString("nevneseno")
        Dim VoPole As String = resTek.GetString("pole")
        Dim Greska As String = ""

        If Me.eSostojba = SostDataObj.Nedefiniran Then
            NasaGreska.Poraka = "Nedefiniran"
            Return False
        End If

        If Me.bIme_TipResVrab = "" Then
            Greska = resTek.GetString("m-imenacpres")
        End If

        If Greska <> "" Then
            NasaGreska.Poraka = NevnesenoPole & VoPole & Greska
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Convert.ToString turns a NULL column into "", so nullable columns arrive as empty strings,
    ''' and every value is trimmed. An exception is shown and then swallowed, leaving earlier fields
    ''' updated and later ones unchanged.
    ''' </summary>
    Protected Overrides Sub Smesti(ByVal sqlRead As System.Data.SqlClient.SqlDataReader, ByVal DaliSifra As Boolean)
        Try
            If DaliSifra Then Me.bSif_TipResVrab = Convert.ToString(sqlRead.Item("Sif_TipResVrab")).Trim
            Me.bIme_TipResVrab = Convert.ToString(sqlRead.Item("Ime_TipResVrab")).Trim
            Me.bTip = Convert.ToString(sqlRead.Item("Tip")).Trim
            Me.bTemp_Resenie = Convert.ToString(sqlRead.Item("Temp_Resenie")).Trim
            Me.bFile_Resenie = Convert.ToString(sqlRead.Item("File_Resenie")).Trim
        Catch ex As Exception
            MsgBox(ex.Message & ex.Source & ex.GetBaseException.ToString)
        End Try
    End Sub

    Public Event DodeliOdObj()

    Public ReadOnly Property Sif_TipResVrab() As String
        Get
            Sif_TipResVrab = bSif_TipResVrab
        End Get

    End Property

    Public Property Ime_TipResVrab() As String
        Get
            Ime_TipResVrab = bIme_TipResVrab
        End Get

        Set(ByVal Value As String)
            Dim TempVal As String

            TempVal = Trim(Value)
            If TempVal <> bIme_TipResVrab Then
                bIme_TipResVrab = TempVal
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Tem_Resenie() As String
        Get
            Tem_Resenie = bTemp_Resenie
        End Get

        Set(ByVal Value As String)
            Dim TempVal As String

            TempVal = Trim(Value)
            If TempVal <> bTemp_Resenie Then
                bTemp_Resenie = TempVal
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property File_Resenie() As String
        Get
            File_Resenie = bFile_Resenie
        End Get

        Set(ByVal Value As String)
            Dim TempVal As String

            TempVal = Trim(Value)
            If TempVal <> bFile_Resenie Then
                bFile_Resenie = TempVal
                ObrabCepnat(True)
            End If
        End Set
    End Property

    Public Property Tip() As String
        Get
            Tip = bTip
        End Get

        Set(ByVal Value As String)
            Dim TempVal As String

            TempVal = Trim(Value)
            If TempVal <> bTip Then
                bTip = TempVal
                ObrabCepnat(True)
            End If
        End Set
    End Property
End Class
