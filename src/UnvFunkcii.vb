' Independent shared helpers: spelling an amount in words, turning multi-line text into a quoted
' concatenation expression, date and weekday checks, finding the checked option in a group box,
' and lookups through modPrv.cn, the LorriBex fields or an XML file. Only ZemiOdXML_Nov is an
' instance method, so it needs a UnvFunkcii object.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Xml

Public Class UnvFunkcii

	''' <summary>
	''' Reads the integer part as a 15-character right-aligned digit string in 3-digit groups at q =
	''' 1, 4, 7, 10, 13; each group adds hundreds, tens and units words and then a scale word for
	''' its position. E.g. 1234.56 with the floor as "1234": group "  1" at q = 10 adds only the
	''' singular thousands word, "234" adds its three digit words, and the fraction ends as " i
	''' 56/100 denari".
	''' </summary>
	Public Shared Function IznosSoBukvi(ByVal sngIzn As Decimal) As String
		'convert the number into a string that spells the number
		Dim s, sSign As String
		Dim dLastThreeTwo, dLastThreePlace, dLastThreeHun As Double
		Dim dCents As Decimal
		Dim q As Integer
		Dim dDollors As Decimal
		Dim sTemp As String
		Dim sLear As Boolean

		Dim sPower(9) As String

		sLear = True
		'if Zero entered then return zero
		If sngIzn = 0 Then
			IznosSoBukvi = "nula"
			Exit Function
		End If


		sPower(1) = "eden"
		sPower(2) = "dva"
		sPower(3) = "tri"
		sPower(4) = "~etiri"
		sPower(5) = "pet"
		sPower(6) = "{est"
		sPower(7) = "sedum"
		sPower(8) = "osum"
		sPower(9) = "devet"

		sTemp = ""
		s = Konv.ObjVoStr(Math.Floor(sngIzn))

		dDollors = Konv.ObjVoDec(System.Math.Floor(sngIzn))
		'get the cents
		dCents = (sngIzn - dDollors) * 100
		'pad with blanks to make exactly 15 characters in length
		s = Space(15 - Len(s)) & s
		'step thru the dollars 3 numbers at a time
		'The groups are 1,000,000 - 999,999,999,999.00
		'that is 13 numbers followed by 2 numbers representing the cents

		For q = 1 To 14 Step 3
			sSign = Mid$(s, q, 3)
			If sSign <> "   " And sSign <> "000" Then
				dLastThreeHun = Val(Mid$(sSign, 1, 1))
				dLastThreeTwo = Val(Mid$(sSign, 2, 1))
				dLastThreePlace = Val(Mid$(sSign, 3, 1))
				'deal with the hundreds
				Select Case dLastThreeHun
					Case 1
						sTemp = sTemp & "sto"
					Case 2
						sTemp = sTemp & "dvesta"
					Case 3
						sTemp = sTemp & "trista"
					Case Is > 3.5
						sTemp = sTemp & sPower(Konv.ObjVoInt(dLastThreeHun))
				End Select
				If dLastThreeHun > 3.5 Then
					sTemp = sTemp & "stotini"
				End If
				' Tens 5, 6 and 9 use special stems and other tens the digit word, then the lines
				' below add the tens ending, one form for 2–6 and another for 7–9; tens 1 is the
				' teens, built from the units digit. Val gives Doubles, hence the half-unit
				' bounds.
				Select Case dLastThreeTwo
					Case 5
						sTemp = sTemp & "ped"
					Case 6
						sTemp = sTemp & "{e"
					Case 9
						sTemp = sTemp & "deve"
					Case 1
						Select Case dLastThreePlace
							Case 0
								sTemp = sTemp & "deset"
							Case 1
								sTemp = sTemp & "edi"
							Case 6
								sTemp = sTemp & "{es"
							Case Else
								sTemp = sTemp & sPower(Konv.ObjVoInt(dLastThreePlace))
						End Select

						If dLastThreePlace > 0 Then
							sTemp = sTemp & "naeset"
						End If
					Case Else
						sTemp = sTemp & sPower(Konv.ObjVoInt(dLastThreeTwo))
				End Select
				If dLastThreeTwo > 1 And dLastThreeTwo < 7 Then
					sTemp = sTemp & "eset"
				End If
				If dLastThreeTwo > 6 Then
					sTemp = sTemp & "deset"
				End If


				If dLastThreeTwo <> 1 And dLastThreePlace <> 0 Then

					' A group equal to 1 outside the last position gets no units word, so the
					' scale word alone stands for it, as in 1000.
					If q = 13 Or Val(sSign) <> 1 Then
						' sLear is True until a group has been written, so in the first group the
						' joining "i" appears only above 20, while later groups always get it: 5
						' gets none, 25 and 1005 get one.
						If Val(sSign) > 20.5 Or Not sLear Then
							sTemp = sTemp & "i"
						End If

						If (q = 1 Or q = 10) And dLastThreePlace = 1 Then
							sTemp = sTemp & "edna"
						ElseIf (q = 1 Or q = 10) And dLastThreePlace = 2 Then
							sTemp = sTemp & "dve"
						Else
							sTemp = sTemp & sPower(Konv.ObjVoInt(dLastThreePlace))
						End If

					End If

				End If


				' The scale word follows q: 10 thousands, 7 millions, 4 billions, 1 thousands of
				' billions. Thousands and millions are singular only for a units digit of 1
				' outside the teens, billions only for a group value of exactly 1.
				Select Case q

					Case 10
						If dLastThreePlace = 1 And dLastThreeTwo <> 1 Then
							sTemp = sTemp & "iljada"
						Else
							sTemp = sTemp & "iljadi"
						End If
					Case 7
						sTemp = sTemp & "milion"
						If dLastThreePlace <> 1 Or dLastThreeTwo = 1 Then
							sTemp = sTemp & "i"
						End If
					Case 4
						sTemp = sTemp & "milijard"
						If Val(sSign) = 1 Then
							sTemp = sTemp & "a"
						Else
							sTemp = sTemp & "i"
						End If
					Case 1

						If dLastThreePlace = 1 Then
							sTemp = sTemp & "iljadamilijardi"
						Else
							sTemp = sTemp & "iljadimilijardi"
						End If
				End Select
				sLear = False
			End If
		Next

		' Cents are truncated, not rounded, so 10.999 shows 99/100; an amount below 1 gives no
		' words before the cents.
		If dCents > 0 Then
			sTemp = sTemp & " i " & Decimal.Truncate(dCents).ToString & "/100"
		End If
		IznosSoBukvi = sTemp & " denari"

	End Function

	''' <summary>
	''' Splits at carriage returns and emits each trimmed line as a quoted literal joined by "+
	''' Chr(13) +", blank lines as chr(13), with apostrophes turned into backquotes so they can't
	''' end a literal. E.g. lines "ab", "", "c'd" give 'ab'+ Chr(13) +chr(13)+'c`d'. At most 101
	''' lines are kept.
	''' </summary>
	Public Shared Function KreirajRTF(ByVal Tekst As String) As String
		Dim pom(), koja, Tekst2 As String, n As Integer, i, j As Integer
		n = 0
		i = 0
		j = 0
		Tekst2 = Tekst
		KreirajRTF = ""
		If Tekst.Trim = "" Then Exit Function
		ReDim pom(-1)
		Do
			i = i + 1
			If InStr(Tekst2, vbCr) > 0 Then
				ReDim Preserve pom(j)
				n = InStr(Tekst2, vbCr)
				pom(j) = Left(Tekst2, n - 1)
				koja = Left(Tekst2, n - 1)
				Tekst2 = Mid(Tekst2, n + 1)
				j = j + 1
			Else
				ReDim Preserve pom(j)
				pom(j) = Tekst2
				Exit Do
			End If
			If i > 100 Then Exit Do
		Loop
		n = UBound(pom)
		For i = 0 To n - 1
			If pom(i).Trim <> "" Then
				If InStr(pom(i), "'") = 0 Then
					KreirajRTF = KreirajRTF & "'" & pom(i).Trim & "'" & "+ Chr(13) +"
				Else
					KreirajRTF = KreirajRTF & "'" & Replace(pom(i).Trim, "'", "`") & "'" & "+ Chr(13) +"
				End If
			Else
				KreirajRTF = KreirajRTF & "chr(13)" & "+"
			End If
		Next
		KreirajRTF = KreirajRTF & "'" & Replace(pom(n).Trim, "'", "`") & "'"
	End Function

	Public Shared Function DaliIstaGodina(ByVal DatOd As Date, ByVal DatDo As Date) As Boolean
		Dim PrvaGodinaDo, PrvaGodinaOd As Integer
		Dim Vrati As Boolean = True
		' Only the calendar years are compared; the week arguments have no effect on a Year
		' interval.
		PrvaGodinaOd = DatePart(DateInterval.Year, DatOd, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
		PrvaGodinaDo = DatePart(DateInterval.Year, DatDo, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
		If PrvaGodinaOd <> PrvaGodinaDo Then Vrati = False
		Return Vrati
	End Function

	Public Shared Function DajImeDen(ByVal DatContr As DateTimePicker) As String
		If DatContr.Value.DayOfWeek() = DayOfWeek.Monday Then
			Return "Ponedelnik"
		ElseIf DatContr.Value.DayOfWeek() = DayOfWeek.Tuesday Then
			Return "Vtornik"
		ElseIf DatContr.Value.DayOfWeek() = DayOfWeek.Wednesday Then
			Return "Sreda"
		ElseIf DatContr.Value.DayOfWeek() = DayOfWeek.Thursday Then
			Return "^etvrtok"
		ElseIf DatContr.Value.DayOfWeek() = DayOfWeek.Friday Then
			Return "Petok"
		ElseIf DatContr.Value.DayOfWeek() = DayOfWeek.Saturday Then
			Return "Sabota"
		Else
			Return "Nedela"
		End If
	End Function

	''' <summary>
	''' Only direct children are scanned, in Controls order, so the first checked box or radio
	''' button wins; Nothing means none is checked.
	''' </summary>
	Public Shared Function ProveriKojECek(ByVal Kontejner As GroupBox) As Control
		Dim cont As Control
		For Each cont In Kontejner.Controls
			If TypeOf cont Is OpstCheckBox Then
				Dim mCb As OpstCheckBox = DirectCast(cont, OpstCheckBox)
				If mCb.Checked Then
					Return mCb
				Else : Continue For
				End If
			End If
			If TypeOf cont Is OpstRadioButton Then
				Dim mRb As OpstRadioButton = DirectCast(cont, OpstRadioButton)
				If mRb.Checked Then
					Return mRb
				End If
			End If
		Next
		Return Nothing
	End Function

	Public Shared Function PostaviDefSifBrand(ByVal txt As BridanoSifra) As Boolean
		Dim defBrend As String = ""
		If defBrend <> "" Then
			txt.Text = defBrend
			txt.ReadOnly = True
		End If
	End Function

	''' <summary>
	''' Returns False and leaves DatumVreme unchanged on any error, such as a closed connection or a
	''' DBNull output that Convert.ToDateTime rejects.
	''' </summary>
	Public Shared Function DajSistemskoVreme(ByRef DatumVreme As Date) As Boolean
		Dim tmpCmd As New SqlCommand
		Try
			With tmpCmd
				.Connection = modPrv.cn
				.CommandType = CommandType.StoredProcedure
				.CommandText = "sp_SistemskoVreme"
				.Parameters.Clear()
				.Parameters.Add(New SqlParameter("@SysVreme", SqlDbType.DateTime))
				.Parameters("@SysVreme").Direction = ParameterDirection.Output
				.ExecuteNonQuery()
				DatumVreme = Convert.ToDateTime(.Parameters("@SysVreme").Value)
			End With
		Catch ex As Exception
			Return False
		End Try
		Return True
	End Function

	Public Shared Function PostTekFirma(ByVal Sifra_Firma As String) As Boolean
		Dim bzFirma As New BazaFirmi
		Dim Greska As Greski
		' The fields are cleared first so a failed lookup leaves them empty instead of holding the
		' previous firm; the result is True only after Podigni succeeds.
		LorriBex.TekImeFirma = ""
		LorriBex.TekAdresaFirma = ""
		LorriBex.TekMestoFirma = ""
		If bzFirma.Podigni(Sifra_Firma, PodigniOpcii.Postoecki, Greska) Then
			LorriBex.TekImeFirma = bzFirma.ImeFirma
			LorriBex.TekAdresaFirma = bzFirma.Adresa
			LorriBex.TekMestoFirma = bzFirma.Mesto
			PostTekFirma = True
		End If
	End Function

	Public Function ZemiOdXML_Nov(ByVal ImeXml As String, ByVal sPole As String) As String
		Dim DsMyXml As New DataSet
		If IsNothing(DsMyXml) Then
			DsMyXml = New DataSet
		Else
			DsMyXml.Dispose()
			DsMyXml = Nothing
			DsMyXml = New DataSet
		End If
		Try
			Dim xmlPodesuvanja As New XmlReaderSettings
			xmlPodesuvanja.DtdProcessing = DtdProcessing.Ignore
			xmlPodesuvanja.XmlResolver = Nothing
			Using xmlCitac As XmlReader = XmlReader.Create(ImeXml, xmlPodesuvanja)
				DsMyXml.ReadXml(xmlCitac, XmlReadMode.Auto)
			End Using
			' Any failure, including a missing file, table or field, is caught and the function
			' returns Nothing.
			Return DsMyXml.Tables(0).Rows(0)(sPole).ToString
		Catch ex As Exception

		End Try
	End Function

End Class
