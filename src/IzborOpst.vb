''' <summary>
''' Builds a small fixed-size dialog with up to four labelled input rows and a pair of yes/no
''' buttons whose clicks close it with DialogResult.Yes or No. Each constructor records the row
''' count and, where asked, swaps a row's plain text box for a BridanoSifra box. It then calls a
''' NacrtajEkran overload, which places the buttons and picture, sizes the form and hands row layout
''' to the matching NacrtajPrasanja overload. The bBridano flags set there decide both which control
''' sits on each row and which one the Izbor properties later read and write; nothing outside the
''' constructors changes them. Width and caption properties are set after construction and resize
''' fields or widen the form in place, while KeyPreview lets Enter and the Up/Down arrows move focus
''' between fields.
''' </summary>
Public Class IzborOpst
    ''' <summary>
    ''' Pixels allotted per character when the SirinaPoleChar properties turn a character count into
    ''' a field width in pixels.
    ''' </summary>
    Private KonfProsecnaSirinaChar As Single = 11.5
    ''' <summary>
    ''' Holds the DefKopce argument; every constructor overwrites it, so the Da default never
    ''' outlives construction.
    ''' </summary>
    Private bDefKopce As DaNe = DaNe.Da

    ''''''''''''''''''Propertis'i''''''''''''

    Private bMozeEsc As Boolean = True
    ''' <summary>
    ''' Number of rows to show. The layout code shows row 2 when it is above 1 and row 3 when it is
    ''' above 2, and adds 30 pixels of height from 3 up.
    ''' </summary>
    Private bKolkuPrasanja As Integer
    ''' <summary>
    ''' Character widths are only stored for the getters; the pixel width actually applied goes
    ''' through bSirinaPole.
    ''' </summary>
    Private bSirinaPoleChar As Integer = 3
    Private bSirinaPoleChar2 As Integer = 3
    Private bSirinaPoleChar3 As Integer = 3
    Private bSirinaPoleChar4 As Integer = 3
    ''' <summary>
    ''' Shared pixel width, overwritten by whichever width setter ran last. NacrtajPrasanja reads it
    ''' during construction, before any setter can run, so fields start 30 pixels wide plus
    ''' DodSirTxt.
    ''' </summary>
    Private bSirinaPole As Integer = 30
    ''' <summary>
    ''' Height applied to every input field, both at layout time and by the width setters.
    ''' </summary>
    Private bVisinaPole As Integer = 16
    ''' <summary>
    ''' Per-row switch: True means the row holds a BridanoSifra (txtSifIzbor) instead of the plain
    ''' txtIzbor box, both for layout and for the Izbor getters and setters.
    ''' </summary>
    Private bBridano1 As Boolean = False
    Private bBridano2 As Boolean = False
    Private bBridano3 As Boolean = False

    ''' <summary>
    ''' Plain-box dialog without extra label or field width; the third row's box is passed in, and
    ''' the layout code draws it only when the row count allows.
    ''' </summary>
    Public Sub New(ByVal DefKopce As DaNe, ByVal KolkuPrasanja As Integer)

        Me.bDefKopce = DefKopce
        Me.bKolkuPrasanja = KolkuPrasanja

        ' NacrtajPrasanja and NacrtajEkran use Txt3 only when KolkuPrasanja is more than 2.
        NacrtajEkran(txtIzbor1, txtIzbor2, False, False, txtIzbor3, 0, 0, False)
        ' Esc therefore clicks KopceNE from the start, in line with bMozeEsc defaulting to True.
        Me.CancelButton = KopceNE
        ' Lets the form's KeyPress and KeyUp handlers see keys before the focused field does,
        ' which the Enter and arrow navigation below relies on.
        KeyPreview = True
        Me.BringToFront()
    End Sub
    ''' <summary>
    ''' Same as the basic constructor, except DaliDodatnaVisina can add the 30-pixel height step
    ''' even with fewer than three rows.
    ''' </summary>
    Public Sub New(ByVal DefKopce As DaNe, ByVal KolkuPrasanja As Integer, ByVal DaliDodatnaVisina As Boolean)

        Me.bDefKopce = DefKopce
        Me.bKolkuPrasanja = KolkuPrasanja

        NacrtajEkran(txtIzbor1, txtIzbor2, False, False, txtIzbor3, 0, 0, DaliDodatnaVisina)
        Me.CancelButton = KopceNE
        KeyPreview = True
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' DodSirLbl widens the labels and shifts the fields right, and DodSirTxt widens the fields;
    ''' both are added to the form width. For example, 40 and 20 give labels 210 wide, fields at x
    ''' 280 and 50 wide, and a client width of 354.
    ''' </summary>
    Public Sub New(ByVal DefKopce As DaNe, ByVal KolkuPrasanja As Integer, _
                   ByVal DodSirLbl As Integer, ByVal DodSirTxt As Integer)

        Me.bDefKopce = DefKopce
        Me.bKolkuPrasanja = KolkuPrasanja

        NacrtajEkran(txtIzbor1, txtIzbor2, False, False, txtIzbor3, DodSirLbl, DodSirTxt, False)
        Me.CancelButton = KopceNE
        KeyPreview = True
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Lets rows 1 and 2 each become a BridanoSifra box tied to ImeTab1 or ImeTab2, with explicit
    ''' extra label and field widths.
    ''' </summary>
    Public Sub New(ByVal DefKopce As DaNe, ByVal KolkuPrasanja As Integer, _
                ByVal DaliBridanoSifra1 As Boolean, ByVal DaliBridanoSifra2 As Boolean, _
                ByVal ImeTab1 As String, ByVal ImeTab2 As String, _
                ByVal DodSirLbl As Integer, ByVal DodSirTxt As Integer)
        Me.bDefKopce = DefKopce
        Me.bKolkuPrasanja = KolkuPrasanja
        Me.bBridano1 = DaliBridanoSifra1
        Me.bBridano2 = DaliBridanoSifra2
        Dim ClTxt3 As OpstTextBox
        ' Row 3 is handed over only when it will be shown; the layout code never touches Txt3 when
        ' the count is 2 or less.
        If (KolkuPrasanja > 2) Then ClTxt3 = txtIzbor3 Else ClTxt3 = Nothing

        ' The BridanoSifra boxes must be created before NacrtajEkran, because the layout receives
        ' Me.txtSifIzbor1 and Me.txtSifIzbor2 by reference at the call. The second argument is
        ' fixed at 6 here, while the longest constructor passes SirChar1 to SirChar3.
        If Me.bBridano1 Then
            txtSifIzbor1 = New BridanoSifra(ImeTab1, 6, Me.lblImeOdBridanoSifra1, Nothing) 'Ova e nova bridano
        End If
        If Me.bBridano2 Then
            txtSifIzbor2 = New BridanoSifra(ImeTab2, 6, Me.lblImeOdBridanoSifra2, Nothing)
        End If
        ' Chooses, per row, the BridanoSifra box or the plain box, matching the flags so that
        ' later Izbor reads come from the control that was actually drawn.
        If Me.bBridano1 AndAlso Me.bBridano2 Then
            NacrtajEkran(Me.txtSifIzbor1, Me.txtSifIzbor2, DaliBridanoSifra1, DaliBridanoSifra2, ClTxt3, DodSirLbl, DodSirTxt, False)
        ElseIf Me.bBridano1 AndAlso Not Me.bBridano2 Then
            NacrtajEkran(Me.txtSifIzbor1, Me.txtIzbor2, DaliBridanoSifra1, DaliBridanoSifra2, ClTxt3, DodSirLbl, DodSirTxt, False)
        ElseIf Not Me.bBridano1 AndAlso Me.bBridano2 Then
            NacrtajEkran(Me.txtIzbor1, Me.txtSifIzbor2, DaliBridanoSifra1, DaliBridanoSifra2, ClTxt3, DodSirLbl, DodSirTxt, False)
        ElseIf Not Me.bBridano1 AndAlso Not Me.bBridano2 Then
            NacrtajEkran(Me.txtIzbor1, Me.txtIzbor2, DaliBridanoSifra1, DaliBridanoSifra2, ClTxt3, DodSirLbl, DodSirTxt, False)
        End If
        Me.CancelButton = KopceNE
        KeyPreview = True
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Same as the previous constructor with DodSirLbl and DodSirTxt fixed at 0, so the form keeps
    ''' its base width of 294.
    ''' </summary>
    Public Sub New(ByVal DefKopce As DaNe, ByVal KolkuPrasanja As Integer, _
                       ByVal DaliBridanoSifra1 As Boolean, ByVal DaliBridanoSifra2 As Boolean, _
                       ByVal ImeTab1 As String, ByVal ImeTab2 As String)
        Me.bDefKopce = DefKopce
        Me.bKolkuPrasanja = KolkuPrasanja
        Me.bBridano1 = DaliBridanoSifra1
        Me.bBridano2 = DaliBridanoSifra2
        Dim ClTxt3 As OpstTextBox
        If (KolkuPrasanja > 2) Then ClTxt3 = txtIzbor3 Else ClTxt3 = Nothing
        If Me.bBridano1 Then
            txtSifIzbor1 = New BridanoSifra(ImeTab1, 6, Me.lblImeOdBridanoSifra1, Nothing) 'Ova e nova bridano
        End If
        If Me.bBridano2 Then
            txtSifIzbor2 = New BridanoSifra(ImeTab2, 6, Me.lblImeOdBridanoSifra2, Nothing)
        End If
        If Me.bBridano1 AndAlso Me.bBridano2 Then
            NacrtajEkran(Me.txtSifIzbor1, Me.txtSifIzbor2, DaliBridanoSifra1, DaliBridanoSifra2, ClTxt3, 0, 0, False)
        ElseIf Me.bBridano1 AndAlso Not Me.bBridano2 Then
            NacrtajEkran(Me.txtSifIzbor1, Me.txtIzbor2, DaliBridanoSifra1, DaliBridanoSifra2, ClTxt3, 0, 0, False)
        ElseIf Not Me.bBridano1 AndAlso Me.bBridano2 Then
            NacrtajEkran(Me.txtIzbor1, Me.txtSifIzbor2, DaliBridanoSifra1, DaliBridanoSifra2, ClTxt3, 0, 0, False)
        ElseIf Not Me.bBridano1 AndAlso Not Me.bBridano2 Then
            NacrtajEkran(Me.txtIzbor1, Me.txtIzbor2, DaliBridanoSifra1, DaliBridanoSifra2, ClTxt3, 0, 0, False)
        End If
        Me.CancelButton = KopceNE
        KeyPreview = True
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Same row choice as above, except in one case for row 2.
    ''' </summary>
    Public Sub New(ByVal DefKopce As DaNe, ByVal KolkuPrasanja As Integer, _
                      ByVal DaliBridanoSifra1 As Boolean, ByVal DaliBridanoSifra2 As Boolean, _
                      ByVal ImeTab1 As String, ByVal ImeTab2 As String, ByVal soDatum As Boolean)
        Me.bDefKopce = DefKopce
        Me.bKolkuPrasanja = KolkuPrasanja
        Me.bBridano1 = DaliBridanoSifra1
        Me.bBridano2 = DaliBridanoSifra2
        Dim ClTxt3 As OpstTextBox
        If (KolkuPrasanja > 2) Then ClTxt3 = txtIzbor3 Else ClTxt3 = Nothing
        If Me.bBridano1 Then
            txtSifIzbor1 = New BridanoSifra(ImeTab1, 6, Me.lblImeOdBridanoSifra1, Nothing) 'Ova e nova bridano
        End If
        If Me.bBridano2 Then
            txtSifIzbor2 = New BridanoSifra(ImeTab2, 6, Me.lblImeOdBridanoSifra2, Nothing)
        End If
        If Me.bBridano1 AndAlso Me.bBridano2 Then
            NacrtajEkran(Me.txtSifIzbor1, Me.txtSifIzbor2, DaliBridanoSifra1, DaliBridanoSifra2, ClTxt3, 0, 0, False)
        ElseIf Me.bBridano1 AndAlso Not Me.bBridano2 Then
            ' Only when row 1 is a BridanoSifra and row 2 is not is txtIzborDat2 placed on row 2;
            ' IzborDat2 and SirinaPoleDat2 act on that control.
            NacrtajEkran(Me.txtSifIzbor1, Me.txtIzborDat2, DaliBridanoSifra1, DaliBridanoSifra2, ClTxt3, 0, 0, False)
        ElseIf Not Me.bBridano1 AndAlso Me.bBridano2 Then
            NacrtajEkran(Me.txtIzbor1, Me.txtSifIzbor2, DaliBridanoSifra1, DaliBridanoSifra2, ClTxt3, 0, 0, False)
        ElseIf Not Me.bBridano1 AndAlso Not Me.bBridano2 Then
            NacrtajEkran(Me.txtIzbor1, Me.txtIzbor2, DaliBridanoSifra1, DaliBridanoSifra2, ClTxt3, 0, 0, False)
        End If
        Me.CancelButton = KopceNE
        KeyPreview = True
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Up to three BridanoSifra rows, each with its own table name and SirChar value, plus an
    ''' optional fourth plain row. It always passes 0 for DodSirLbl and 30 for DodSirTxt, so every
    ''' field is 60 pixels wide and the form 324 wide.
    ''' </summary>
    Public Sub New(ByVal DefKopce As DaNe, ByVal KolkuPrasanja As Integer, _
                                ByVal DaliBridanoSifra1 As Boolean, ByVal DaliBridanoSifra2 As Boolean, ByVal DaliBridanoSifra3 As Boolean, _
                                ByVal ImeTab1 As String, ByVal ImeTab2 As String, ByVal ImeTab3 As String, _
                                ByVal SirChar1 As Integer, ByVal SirChar2 As Integer, ByVal SirChar3 As Integer, _
                                ByVal DodPole4 As DaNe, ByVal Kod4 As String, ByRef Vrednost4 As String, ByVal SirinaChar4 As Integer)
        Me.bDefKopce = DefKopce
        Me.bKolkuPrasanja = KolkuPrasanja
        Me.bBridano1 = DaliBridanoSifra1
        Me.bBridano2 = DaliBridanoSifra2
        Me.bBridano3 = DaliBridanoSifra3
        Dim DaliDodPole As Boolean = False
        Dim ClTxt4 As OpstTextBox
        ' In a single-line If, both colon-separated statements belong to the Then part, so
        ' DaliDodPole becomes True only when DodPole4 is Da.
        If DodPole4 = DaNe.Da Then ClTxt4 = txtIzbor4 : DaliDodPole = True Else ClTxt4 = Nothing

        ' Each BridanoSifra receives its own SirChar value as the second argument, unlike the
        ' fixed 6 in the shorter constructors.
        If Me.bBridano1 Then
            txtSifIzbor1 = New BridanoSifra(ImeTab1, SirChar1, Me.lblImeOdBridanoSifra1, Nothing) 'Ova e nova bridano
        End If
        If Me.bBridano2 Then
            txtSifIzbor2 = New BridanoSifra(ImeTab2, SirChar2, Me.lblImeOdBridanoSifra2, Nothing)
        End If
        If Me.bBridano3 Then
            txtSifIzbor3 = New BridanoSifra(ImeTab3, SirChar3, Me.lblImeOdBridanoSifra3, Nothing)
        End If


        ' Covers all eight flag combinations for three rows. DaliDodPole goes in as the
        ' extra-height flag, so a fourth row adds its own 30 pixels on top of the three-row step.
        If Me.bBridano1 AndAlso Me.bBridano2 AndAlso Me.bBridano3 Then
            NacrtajEkran(Me.txtSifIzbor1, Me.txtSifIzbor2, Me.txtSifIzbor3, DaliBridanoSifra1, DaliBridanoSifra2, DaliBridanoSifra3, 0, 30, DaliDodPole, DodPole4, ClTxt4)
        ElseIf Me.bBridano1 AndAlso Me.bBridano2 AndAlso Not Me.bBridano3 Then
            NacrtajEkran(Me.txtSifIzbor1, Me.txtSifIzbor2, Me.txtIzbor3, DaliBridanoSifra1, DaliBridanoSifra2, DaliBridanoSifra3, 0, 30, DaliDodPole, DodPole4, ClTxt4)
        ElseIf Me.bBridano1 AndAlso Not Me.bBridano2 AndAlso Not Me.bBridano3 Then
            NacrtajEkran(Me.txtSifIzbor1, Me.txtIzbor2, Me.txtIzbor3, DaliBridanoSifra1, DaliBridanoSifra2, DaliBridanoSifra3, 0, 30, DaliDodPole, DodPole4, ClTxt4)
        ElseIf Me.bBridano1 AndAlso Not Me.bBridano2 AndAlso Me.bBridano3 Then
            NacrtajEkran(Me.txtSifIzbor1, Me.txtIzbor2, Me.txtSifIzbor3, DaliBridanoSifra1, DaliBridanoSifra2, DaliBridanoSifra3, 0, 30, DaliDodPole, DodPole4, ClTxt4)
        ElseIf Not Me.bBridano1 AndAlso Me.bBridano2 AndAlso Me.bBridano3 Then
            NacrtajEkran(Me.txtIzbor1, Me.txtSifIzbor2, Me.txtSifIzbor3, DaliBridanoSifra1, DaliBridanoSifra2, DaliBridanoSifra3, 0, 30, DaliDodPole, DodPole4, ClTxt4)
        ElseIf Not Me.bBridano1 AndAlso Me.bBridano2 AndAlso Not Me.bBridano3 Then
            NacrtajEkran(Me.txtIzbor1, Me.txtSifIzbor2, Me.txtIzbor3, DaliBridanoSifra1, DaliBridanoSifra2, DaliBridanoSifra3, 0, 30, DaliDodPole, DodPole4, ClTxt4)
        ElseIf Not Me.bBridano1 AndAlso Not Me.bBridano2 AndAlso Me.bBridano3 Then
            NacrtajEkran(Me.txtIzbor1, Me.txtIzbor2, Me.txtSifIzbor3, DaliBridanoSifra1, DaliBridanoSifra2, DaliBridanoSifra3, 0, 30, DaliDodPole, DodPole4, ClTxt4)
        Else
            NacrtajEkran(Me.txtIzbor1, Me.txtIzbor2, Me.txtIzbor3, DaliBridanoSifra1, DaliBridanoSifra2, DaliBridanoSifra3, 0, 30, DaliDodPole, DodPole4, ClTxt4)
        End If


        Me.CancelButton = KopceNE
        KeyPreview = True
        Me.BringToFront()
    End Sub

#Region "Propertis'i"
    
    ''' <summary>
    ''' Resizes every row-1 and row-2 field to the new width and row 3's plain box as well, whether
    ''' or not those rows are shown. For example, 10 characters give CInt(115.0) = 115 pixels.
    ''' </summary>
    Public Property SirinaPoleChar() As Integer
        Get
            Return bSirinaPoleChar
        End Get
        Set(ByVal Value As Integer)
            bSirinaPoleChar = Value
            ' CInt rounds halves to even: the default 3 characters give 34.5, which becomes 34,
            ' and 5 gives 57.5, which becomes 58.
            bSirinaPole = CInt(Value * KonfProsecnaSirinaChar)
            'Sirinata na poleto vo Pikseli = Value * KonfProsecnaSirinaChar

            Me.txtIzbor1.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)
            Me.txtIzbor2.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)
            Me.txtIzbor3.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)
            ' BridanoSifra boxes are sized only when their row uses one, because txtSifIzbor1 and
            ' txtSifIzbor2 are created only in that case.
            If bBridano1 Then Me.txtSifIzbor1.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)
            If bBridano2 Then Me.txtSifIzbor2.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)


            'Nova logika za sirina na prozorec
            'toa zosto ima dva textboxa i dvata skoro i da ne se gledaat

            If (txtIzbor1.Location.X + txtIzbor1.Width) > (Me.Width - 3) Then Me.Width = txtIzbor1.Location.X + txtIzbor1.Width + 25
            ' After the right-edge check on row 1's plain box, any BridanoSifra on rows 1 or 2
            ' adds 70 pixels for the name label to the right of the field. This addition repeats
            ' on every set, so setting the property twice widens the form by 140.
            If bBridano1 Or bBridano2 Then Me.Width += 70

        End Set
    End Property

    ''' <summary>
    ''' Sizes only row 2, overwrites the shared bSirinaPole, and never adds the 70-pixel allowance
    ''' for name labels.
    ''' </summary>
    Public Property SirinaPoleChar2() As Integer
        Get
            Return bSirinaPoleChar2
        End Get
        Set(ByVal Value As Integer)
            bSirinaPoleChar2 = Value
            bSirinaPole = CInt(Value * KonfProsecnaSirinaChar)
            Me.txtIzbor2.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)
            If bBridano2 Then Me.txtSifIzbor2.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)
            ' Widens the form to the field's right edge plus 25 when that edge passes the form
            ' width minus 3. For example, a field at x 240 that is 115 wide ends at 355, giving a
            ' form width of 380 if the form was narrower.
            If (txtIzbor2.Location.X + txtIzbor2.Width) > (Me.Width - 3) Then Me.Width = txtIzbor2.Location.X + txtIzbor2.Width + 25
        End Set
    End Property
    ''' <summary>
    ''' Shares bSirinaPoleChar2 with SirinaPoleChar2, so both getters return whichever of the two
    ''' was set last; only txtIzborDat2 is resized.
    ''' </summary>
    Public Property SirinaPoleDat2() As Integer
        Get
            Return bSirinaPoleChar2
        End Get
        Set(ByVal Value As Integer)
            bSirinaPoleChar2 = Value
            bSirinaPole = CInt(Value * KonfProsecnaSirinaChar)
            Me.txtIzborDat2.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)
            If (txtIzborDat2.Location.X + txtIzborDat2.Width) > (Me.Width - 3) Then Me.Width = txtIzborDat2.Location.X + txtIzborDat2.Width + 25
        End Set
    End Property

    ''' <summary>
    ''' Resizes row 3's plain box and, when row 3 is a BridanoSifra, that box too, then applies the
    ''' same widen-to-fit rule.
    ''' </summary>
    Public Property SirinaPoleChar3() As Integer
        Get
            Return bSirinaPoleChar3
        End Get
        Set(ByVal Value As Integer)
            bSirinaPoleChar3 = Value
            bSirinaPole = CInt(Value * KonfProsecnaSirinaChar)
            'Sirinata na poleto vo Pikseli = Value * KonfProsecnaSirinaChar

            Me.txtIzbor3.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)
            If bBridano3 Then Me.txtSifIzbor3.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)
            If (txtIzbor3.Location.X + txtIzbor3.Width) > (Me.Width - 3) Then Me.Width = txtIzbor3.Location.X + txtIzbor3.Width + 25
        End Set
    End Property
    ''' <summary>
    ''' Row 4 has no BridanoSifra variant, so only txtIzbor4 is resized.
    ''' </summary>
    Public Property SirinaPoleChar4() As Integer
        Get
            Return bSirinaPoleChar4
        End Get
        Set(ByVal Value As Integer)
            bSirinaPoleChar4 = Value
            bSirinaPole = CInt(Value * KonfProsecnaSirinaChar)
            'Sirinata na poleto vo Pikseli = Value * KonfProsecnaSirinaChar

            Me.txtIzbor4.Size = New System.Drawing.Size(bSirinaPole, bVisinaPole)

            If (txtIzbor4.Location.X + txtIzbor4.Width) > (Me.Width - 3) Then Me.Width = txtIzbor4.Location.X + txtIzbor4.Width + 25
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes whichever box the constructor placed on row 1, chosen by bBridano1.
    ''' </summary>
    Public Property Izbor1() As String
        Get
            If bBridano1 Then Return Me.txtSifIzbor1.Text Else Return Me.txtIzbor1.Text
        End Get
        Set(ByVal Value As String)
            If bBridano1 Then Me.txtSifIzbor1.Text = Value Else Me.txtIzbor1.Text = Value
        End Set
    End Property
    Public Property Izbor2() As String
        Get
            If bBridano2 Then Return Me.txtSifIzbor2.Text Else Return Me.txtIzbor2.Text
        End Get
        Set(ByVal Value As String)
            If bBridano2 Then Me.txtSifIzbor2.Text = Value Else Me.txtIzbor2.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Works on the date control's Value, not on text; it is meaningful only when txtIzborDat2 was
    ''' placed on row 2.
    ''' </summary>
    Public Property IzborDat2() As Date
        Get
            Return Me.txtIzborDat2.Value
        End Get
        Set(ByVal Value As Date)
            Me.txtIzborDat2.Value = Value
        End Set
    End Property
    ''' <summary>
    ''' Same routing as Izbor1, chosen by bBridano3, for row 3.
    ''' </summary>
    Public Property Izbor3() As String
        Get
            If bBridano3 Then Return Me.txtSifIzbor3.Text Else Return Me.txtIzbor3.Text
        End Get
        Set(ByVal Value As String)
            If bBridano3 Then Me.txtSifIzbor3.Text = Value Else Me.txtIzbor3.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Row 4 is always the plain box, shown only when the longest constructor gets DodPole4 = Da.
    ''' </summary>
    Public Property Izbor4() As String
        Get
            Return Me.txtIzbor4.Text
        End Get
        Set(ByVal Value As String)
            Me.txtIzbor4.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Caption of the button that closes with DialogResult.Yes; the layout code first sets it to a
    ''' placeholder, so callers set it after construction.
    ''' </summary>
    Public Property DA() As String
        Get
            Return Me.KopceDA.Text
        End Get
        Set(ByVal Value As String)
            KopceDA.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Caption of the button that closes with DialogResult.No and that Esc triggers while MozeEsc
    ''' is True.
    ''' </summary>
    Public Property NE() As String
        Get
            Return Me.KopceNE.Text
        End Get
        Set(ByVal Value As String)
            KopceNE.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Maps to the form's title bar text.
    ''' </summary>
    Public Property Naslov() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As String)
            Me.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Prompt label for row 1 at y 18; Poraka2 to Poraka4 sit at y 48, 78 and 118.
    ''' </summary>
    Public Property Poraka() As String
        Get
            Return Me.lblPoraka.Text
        End Get
        Set(ByVal Value As String)
            Me.lblPoraka.Text = Value
        End Set
    End Property
    Public Property Poraka2() As String
        Get
            Return Me.lblPoraka2.Text
        End Get
        Set(ByVal Value As String)
            Me.lblPoraka2.Text = Value
        End Set
    End Property
    Public Property Poraka3() As String
        Get
            Return Me.lblPoraka3.Text
        End Get
        Set(ByVal Value As String)
            Me.lblPoraka3.Text = Value
        End Set
    End Property
    Public Property Poraka4() As String
        Get
            Return Me.lblPoraka4.Text
        End Get
        Set(ByVal Value As String)
            Me.lblPoraka4.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' False clears CancelButton, so Esc no longer clicks KopceNE; True restores it.
    ''' </summary>
    Public Property MozeEsc() As Boolean
        Get
            Return Me.bMozeEsc
        End Get
        Set(ByVal Value As Boolean)
            bMozeEsc = Value
            If bMozeEsc Then
                Me.CancelButton = Me.KopceNE
            Else
                Me.CancelButton = Nothing
            End If

        End Set
    End Property
#End Region

#Region "Nacrtaj"
    ''' <summary>
    ''' Lays out the whole form for up to three rows. Controls are repositioned between
    ''' SuspendLayout and ResumeLayout, and a row's box is added only when the row count reaches it.
    ''' </summary>
    Private Sub NacrtajEkran(ByVal Txt1 As OpstTextBox, ByVal Txt2 As OpstTextBox, _
                             ByVal DaliBridanoSifra1 As Boolean, ByVal DaliBridanoSifra2 As Boolean, _
                             ByVal Txt3 As OpstTextBox, _
                             ByVal DodSirLbl As Integer, ByVal DodSirTxt As Integer, ByVal DaliDodatnaVisina As Boolean)

        ' Picture and icon come from the resources keyed by the MsgKraj type, not by this form.
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MsgKraj))
        Dim DodVisina As Integer = 0
        ' One 30-pixel step whether the cause is three rows, extra height or both. For example,
        ' three rows put the buttons at y 118 and make the client area 158 high.
        If Me.bKolkuPrasanja >= 3 OrElse DaliDodatnaVisina Then DodVisina += 30
        ' A new PictureBox replaces the field on every call, before it is configured and added.
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()

        'KopceDA
        Me.KopceDA.Location = New System.Drawing.Point(74, 88 + DodVisina)
        Me.KopceDA.Size = New System.Drawing.Size(80, 24)
        ' Tab indexes 100 and 101 come after the field indexes 1 to 4, so Enter-as-Tab walks
        ' through the fields before reaching the buttons.
        Me.KopceDA.TabIndex = 100
        Me.KopceDA.Text = "KopceDA"


        'KopceNE
        Me.KopceNE.Location = New System.Drawing.Point(194, 88 + DodVisina)
        Me.KopceNE.Size = New System.Drawing.Size(80, 24)
        Me.KopceNE.TabIndex = 101
        Me.KopceNE.Text = "KopceNE"

        ' Row positions use bSirinaPole as it stands now, which is its default during
        ' construction.
        NacrtajPrasanja(Txt1, Txt2, DaliBridanoSifra1, DaliBridanoSifra2, Txt3, DodSirLbl, DodSirTxt)

        'PictureBox1
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Bitmap)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 24)
        Me.PictureBox1.Size = New System.Drawing.Size(56, 56)
        Me.PictureBox1.TabStop = False
        'Form1   
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        ' Base 294 by 128 plus the extra widths and height; the bottom edge tracks the buttons at
        ' 88 + DodVisina with 16 pixels below them.
        Me.ClientSize = New System.Drawing.Size(294 + DodSirLbl + DodSirTxt, 128 + DodVisina)
        ' A fixed tool-window border keeps the computed size from being dragged larger or smaller.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        ' Centres the dialog over its owner when shown modally.
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent

        ' Row 1 is always present, so its box is added together with the fixed controls.
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.KopceDA, Me.KopceNE, _
                                                                 Me.lblPoraka, Txt1})

        If DaliBridanoSifra1 Then Me.Controls.Add(Me.lblImeOdBridanoSifra1)
        ' The row 2 and row 3 prompt labels are added even when their rows hold no box, so unused
        ' rows still show whatever Poraka2 or Poraka3 text is set.
        Me.Controls.Add(Me.lblPoraka2)
        If bKolkuPrasanja > 1 Then
            Me.Controls.Add(Txt2)
            If DaliBridanoSifra2 Then Me.Controls.Add(Me.lblImeOdBridanoSifra2)
        End If
        Me.Controls.Add(Me.lblPoraka3)
        If bKolkuPrasanja > 2 Then
            Me.Controls.Add(Txt3)
        End If
        ' False resumes without forcing an immediate layout pass, since every position was set
        ' explicitly.
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Identical to the first overload, except that row 2 is a DatumTextBox, which routes layout to
    ''' the matching NacrtajPrasanja overload.
    ''' </summary>
    Private Sub NacrtajEkran(ByVal Txt1 As OpstTextBox, ByVal Txt2 As DatumTextBox, _
                             ByVal DaliBridanoSifra1 As Boolean, ByVal DaliBridanoSifra2 As Boolean, _
                             ByVal Txt3 As OpstTextBox, _
                             ByVal DodSirLbl As Integer, ByVal DodSirTxt As Integer, ByVal DaliDodatnaVisina As Boolean)

        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MsgKraj))
        Dim DodVisina As Integer = 0
        If Me.bKolkuPrasanja >= 3 OrElse DaliDodatnaVisina Then DodVisina += 30
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()

        'KopceDA
        Me.KopceDA.Location = New System.Drawing.Point(74, 88 + DodVisina)
        Me.KopceDA.Size = New System.Drawing.Size(80, 24)
        Me.KopceDA.TabIndex = 100
        Me.KopceDA.Text = "KopceDA"


        'KopceNE
        Me.KopceNE.Location = New System.Drawing.Point(194, 88 + DodVisina)
        Me.KopceNE.Size = New System.Drawing.Size(80, 24)
        Me.KopceNE.TabIndex = 101
        Me.KopceNE.Text = "KopceNE"

        NacrtajPrasanja(Txt1, Txt2, DaliBridanoSifra1, DaliBridanoSifra2, Txt3, DodSirLbl, DodSirTxt)

        'PictureBox1
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Bitmap)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 24)
        Me.PictureBox1.Size = New System.Drawing.Size(56, 56)
        Me.PictureBox1.TabStop = False
        'Form1   
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(294 + DodSirLbl + DodSirTxt, 128 + DodVisina)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent

        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.KopceDA, Me.KopceNE, _
                                                                 Me.lblPoraka, Txt1})

        If DaliBridanoSifra1 Then Me.Controls.Add(Me.lblImeOdBridanoSifra1)
        Me.Controls.Add(Me.lblPoraka2)
        If bKolkuPrasanja > 1 Then
            Me.Controls.Add(Txt2)
            If DaliBridanoSifra2 Then Me.Controls.Add(Me.lblImeOdBridanoSifra2)
        End If
        Me.Controls.Add(Me.lblPoraka3)
        If bKolkuPrasanja > 2 Then
            Me.Controls.Add(Txt3)
        End If
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Three-row layout with an optional fourth row, with row 3 able to hold a BridanoSifra and its
    ''' name label.
    ''' </summary>
    Private Sub NacrtajEkran(ByVal Txt1 As OpstTextBox, ByVal Txt2 As OpstTextBox, _
                             ByVal Txt3 As OpstTextBox, ByVal DaliBridanoSifra1 As Boolean, ByVal DaliBridanoSifra2 As Boolean, _
                             ByVal DaliBridanoSifra3 As Boolean, ByVal DodSirLbl As Integer, ByVal DodSirTxt As Integer, _
                             ByVal DaliDodatnaVisina As Boolean, ByVal DaliDodPole As DaNe, ByVal Txt4 As OpstTextBox)

        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MsgKraj))
        Dim DodVisina As Integer = 0
        ' Unlike the other overloads, the two causes add up. Three rows plus a fourth field give
        ' 60, putting the buttons at 148 and the client height at 188, below row 4 at y 118.
        If Me.bKolkuPrasanja >= 3 Then DodVisina += 30
        If DaliDodatnaVisina Then DodVisina += 30

        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()

        'KopceDA
        Me.KopceDA.Location = New System.Drawing.Point(74, 88 + DodVisina)
        Me.KopceDA.Size = New System.Drawing.Size(80, 24)
        Me.KopceDA.TabIndex = 100
        Me.KopceDA.Text = "KopceDA"


        'KopceNE
        Me.KopceNE.Location = New System.Drawing.Point(194, 88 + DodVisina)
        Me.KopceNE.Size = New System.Drawing.Size(80, 24)
        Me.KopceNE.TabIndex = 101
        Me.KopceNE.Text = "KopceNE"

        ' Passes the DaNe value DaliDodPole rather than the Boolean extra-height flag, since row
        ' 4's box is shown only for Da.
        NacrtajPrasanja(Txt1, Txt2, Txt3, DaliBridanoSifra1, DaliBridanoSifra2, DaliBridanoSifra3, DodSirLbl, DodSirTxt, DaliDodPole, Txt4)

        'PictureBox1
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Bitmap)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 24)
        Me.PictureBox1.Size = New System.Drawing.Size(56, 56)
        Me.PictureBox1.TabStop = False
        'Form1   
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        ' With the 0 and 30 this constructor passes, the client width is 324.
        Me.ClientSize = New System.Drawing.Size(294 + DodSirLbl + DodSirTxt, 128 + DodVisina)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent

        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.KopceDA, Me.KopceNE, _
                                                                 Me.lblPoraka, Txt1})

        If DaliBridanoSifra1 Then Me.Controls.Add(Me.lblImeOdBridanoSifra1)
        Me.Controls.Add(Me.lblPoraka2)
        If bKolkuPrasanja > 1 Then
            Me.Controls.Add(Txt2)
            If DaliBridanoSifra2 Then Me.Controls.Add(Me.lblImeOdBridanoSifra2)
        End If
        Me.Controls.Add(Me.lblPoraka3)
        If bKolkuPrasanja > 2 Then
            Me.Controls.Add(Txt3)
            If DaliBridanoSifra3 Then Me.Controls.Add(Me.lblImeOdBridanoSifra3)
        End If
        ' The row 4 label is always added, while its box is added only for Da.
        Me.Controls.Add(Me.lblPoraka4)
        If DaliDodPole = DaNe.Da Then Me.Controls.Add(Txt4)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Places labels at x 65 and fields at x 240 plus DodSirLbl on rows 30 pixels apart (y 18, 48,
    ''' 78), giving each field TabIndex equal to its row number.
    ''' </summary>
    Private Sub NacrtajPrasanja(ByVal Txt1 As OpstTextBox, ByVal Txt2 As OpstTextBox, _
                                ByVal DaliBridanoSifra1 As Boolean, ByVal DaliBridanoSifra2 As Boolean, ByVal Txt3 As OpstTextBox, _
                                ByVal DodSirLbl As Integer, ByVal DodSirTxt As Integer)
        ' Labels and fields share the size-10 numeric font, while BridanoSifra name labels use the
        ' size-9 text font; both families come from LorriBex.
        Dim FontFormTxtNum As New System.Drawing.Font(LorriBex.fontTekNum, 10)
        Dim FontFormTxt As New System.Drawing.Font(LorriBex.fontTek, 9)
        'Prva Linija
        Me.lblPoraka.Location = New System.Drawing.Point(65, 18)
        Me.lblPoraka.Size = New System.Drawing.Size(170 + DodSirLbl, 16)
        Me.lblPoraka.Font = FontFormTxtNum
        ' Field x equals label x 65 plus label width 170 plus 5, so DodSirLbl moves the field
        ' exactly as far as it widens the label.
        Txt1.Location = New System.Drawing.Point(240 + DodSirLbl, 18)
        ' With defaults, this is 30 + DodSirTxt wide and 16 high.
        Txt1.Size = New System.Drawing.Size(Me.bSirinaPole + DodSirTxt, Me.bVisinaPole)
        Txt1.TabIndex = 1
        Txt1.Font = FontFormTxtNum
        If DaliBridanoSifra1 Then

            ' With more rows, the name label goes 20 pixels right of the field, e.g. at x 290 for
            ' a field at 240 that is 30 wide. With one row, it drops below the field to y 18 + 16
            ' + 10 = 44, into the otherwise empty second row.
            If Me.bKolkuPrasanja > 1 Then
                Me.lblImeOdBridanoSifra1.Location = New Point(Txt1.Location.X + Txt1.Size.Width + 20, Txt1.Location.Y)
            Else
                Me.lblImeOdBridanoSifra1.Location = New Point(Txt1.Location.X, Txt1.Location.Y + Me.bVisinaPole + 10)
            End If

            Me.lblImeOdBridanoSifra1.AutoSize = True
            Me.lblImeOdBridanoSifra1.Font = FontFormTxt
        End If
        'Vtora Linija
        Me.lblPoraka2.Location = New System.Drawing.Point(65, 48)
        Me.lblPoraka2.Size = New System.Drawing.Size(170 + DodSirLbl, 16)
        Me.lblPoraka2.Font = FontFormTxtNum
        ' Row 2's box is positioned only when shown; its name label always goes to the right
        ' because a row below may be occupied.
        If bKolkuPrasanja > 1 Then
            Txt2.Location = New System.Drawing.Point(240 + DodSirLbl, 48)
            Txt2.Size = New System.Drawing.Size(Me.bSirinaPole + DodSirTxt, Me.bVisinaPole)
            Txt2.TabIndex = 2
            Txt2.Font = FontFormTxtNum
            If DaliBridanoSifra2 Then
                Me.lblImeOdBridanoSifra2.Location = New Point(Txt2.Location.X + Txt2.Size.Width + 20, Txt2.Location.Y)
                Me.lblImeOdBridanoSifra2.AutoSize = True
                Me.lblImeOdBridanoSifra2.Font = FontFormTxt
            End If
        End If
        'Treta Linija
        Me.lblPoraka3.Location = New System.Drawing.Point(65, 78)
        Me.lblPoraka3.Size = New System.Drawing.Size(170 + DodSirLbl, 16)
        Me.lblPoraka3.Font = FontFormTxtNum
        ' Row 3 has no name label in this overload, since only the longest constructor can make
        ' row 3 a BridanoSifra.
        If bKolkuPrasanja > 2 Then
            Txt3.Location = New System.Drawing.Point(240 + DodSirLbl, 78)
            Txt3.Size = New System.Drawing.Size(Me.bSirinaPole + DodSirTxt, Me.bVisinaPole)
            Txt3.TabIndex = 3
            Txt3.Font = FontFormTxtNum
        End If


    End Sub

    ''' <summary>
    ''' Same placement rules as the first overload, with row 2 typed as DatumTextBox.
    ''' </summary>
    Private Sub NacrtajPrasanja(ByVal Txt1 As OpstTextBox, ByVal Txt2 As DatumTextBox, _
                           ByVal DaliBridanoSifra1 As Boolean, ByVal DaliBridanoSifra2 As Boolean, ByVal Txt3 As OpstTextBox, _
                           ByVal DodSirLbl As Integer, ByVal DodSirTxt As Integer)
        Dim FontFormTxtNum As New System.Drawing.Font(LorriBex.fontTekNum, 10)
        Dim FontFormTxt As New System.Drawing.Font(LorriBex.fontTek, 9)
        'Prva Linija
        Me.lblPoraka.Location = New System.Drawing.Point(65, 18)
        Me.lblPoraka.Size = New System.Drawing.Size(170 + DodSirLbl, 16)
        Me.lblPoraka.Font = FontFormTxtNum
        Txt1.Location = New System.Drawing.Point(240 + DodSirLbl, 18)
        Txt1.Size = New System.Drawing.Size(Me.bSirinaPole + DodSirTxt, Me.bVisinaPole)
        Txt1.TabIndex = 1
        Txt1.Font = FontFormTxtNum
        If DaliBridanoSifra1 Then

            If Me.bKolkuPrasanja > 1 Then
                Me.lblImeOdBridanoSifra1.Location = New Point(Txt1.Location.X + Txt1.Size.Width + 20, Txt1.Location.Y)
            Else
                Me.lblImeOdBridanoSifra1.Location = New Point(Txt1.Location.X, Txt1.Location.Y + Me.bVisinaPole + 10)
            End If

            Me.lblImeOdBridanoSifra1.AutoSize = True
            Me.lblImeOdBridanoSifra1.Font = FontFormTxt
        End If
        'Vtora Linija
        Me.lblPoraka2.Location = New System.Drawing.Point(65, 48)
        Me.lblPoraka2.Size = New System.Drawing.Size(170 + DodSirLbl, 16)
        Me.lblPoraka2.Font = FontFormTxtNum
        If bKolkuPrasanja > 1 Then
            Txt2.Location = New System.Drawing.Point(240 + DodSirLbl, 48)
            Txt2.Size = New System.Drawing.Size(Me.bSirinaPole + DodSirTxt, Me.bVisinaPole)
            Txt2.TabIndex = 2
            Txt2.Font = FontFormTxtNum
            If DaliBridanoSifra2 Then
                Me.lblImeOdBridanoSifra2.Location = New Point(Txt2.Location.X + Txt2.Size.Width + 20, Txt2.Location.Y)
                Me.lblImeOdBridanoSifra2.AutoSize = True
                Me.lblImeOdBridanoSifra2.Font = FontFormTxt
            End If
        End If
        'Treta Linija
        Me.lblPoraka3.Location = New System.Drawing.Point(65, 78)
        Me.lblPoraka3.Size = New System.Drawing.Size(170 + DodSirLbl, 16)
        Me.lblPoraka3.Font = FontFormTxtNum
        If bKolkuPrasanja > 2 Then
            Txt3.Location = New System.Drawing.Point(240 + DodSirLbl, 78)
            Txt3.Size = New System.Drawing.Size(Me.bSirinaPole + DodSirTxt, Me.bVisinaPole)
            Txt3.TabIndex = 3
            Txt3.Font = FontFormTxtNum
        End If


    End Sub

    ''' <summary>
    ''' Three-row placement plus a fourth row at y 118, which is 40 pixels below row 3 rather than
    ''' 30.
    ''' </summary>
    Private Sub NacrtajPrasanja(ByVal Txt1 As OpstTextBox, ByVal Txt2 As OpstTextBox, ByVal Txt3 As OpstTextBox, _
                     ByVal DaliBridanoSifra1 As Boolean, ByVal DaliBridanoSifra2 As Boolean, ByVal DaliBridanoSifra3 As Boolean, _
                     ByVal DodSirLbl As Integer, ByVal DodSirTxt As Integer, ByVal DodPole4 As DaNe, ByVal Txt4 As OpstTextBox)
        Dim FontFormTxtNum As New System.Drawing.Font(LorriBex.fontTekNum, 10)
        Dim FontFormTxt As New System.Drawing.Font(LorriBex.fontTek, 9)
        'Prva Linija
        Me.lblPoraka.Location = New System.Drawing.Point(65, 18)
        Me.lblPoraka.Size = New System.Drawing.Size(170 + DodSirLbl, 16)
        Me.lblPoraka.Font = FontFormTxtNum
        Txt1.Location = New System.Drawing.Point(240 + DodSirLbl, 18)
        Txt1.Size = New System.Drawing.Size(Me.bSirinaPole + DodSirTxt, Me.bVisinaPole)
        Txt1.TabIndex = 1
        Txt1.Font = FontFormTxtNum
        If DaliBridanoSifra1 Then

            If Me.bKolkuPrasanja > 1 Then
                Me.lblImeOdBridanoSifra1.Location = New Point(Txt1.Location.X + Txt1.Size.Width + 20, Txt1.Location.Y)
            Else
                Me.lblImeOdBridanoSifra1.Location = New Point(Txt1.Location.X, Txt1.Location.Y + Me.bVisinaPole + 10)
            End If

            Me.lblImeOdBridanoSifra1.AutoSize = True
            Me.lblImeOdBridanoSifra1.Font = FontFormTxt
        End If
        'Vtora Linija
        Me.lblPoraka2.Location = New System.Drawing.Point(65, 48)
        Me.lblPoraka2.Size = New System.Drawing.Size(170 + DodSirLbl, 16)
        Me.lblPoraka2.Font = FontFormTxtNum
        If bKolkuPrasanja > 1 Then
            Txt2.Location = New System.Drawing.Point(240 + DodSirLbl, 48)
            Txt2.Size = New System.Drawing.Size(Me.bSirinaPole + DodSirTxt, Me.bVisinaPole)
            Txt2.TabIndex = 2
            Txt2.Font = FontFormTxtNum
            If DaliBridanoSifra2 Then
                Me.lblImeOdBridanoSifra2.Location = New Point(Txt2.Location.X + Txt2.Size.Width + 20, Txt2.Location.Y)
                Me.lblImeOdBridanoSifra2.AutoSize = True
                Me.lblImeOdBridanoSifra2.Font = FontFormTxt
            End If
        End If
        'Treta Linija
        Me.lblPoraka3.Location = New System.Drawing.Point(65, 78)
        Me.lblPoraka3.Size = New System.Drawing.Size(170 + DodSirLbl, 16)
        Me.lblPoraka3.Font = FontFormTxtNum
        If bKolkuPrasanja > 2 Then
            Txt3.Location = New System.Drawing.Point(240 + DodSirLbl, 78)
            Txt3.Size = New System.Drawing.Size(Me.bSirinaPole + DodSirTxt, Me.bVisinaPole)
            Txt3.TabIndex = 3
            Txt3.Font = FontFormTxtNum
            ' Row 3's name label goes 20 pixels to the right of the field, like row 2's.
            If DaliBridanoSifra3 Then
                Me.lblImeOdBridanoSifra3.Location = New Point(Txt3.Location.X + Txt3.Size.Width + 20, Txt3.Location.Y)
                Me.lblImeOdBridanoSifra3.AutoSize = True
                Me.lblImeOdBridanoSifra3.Font = FontFormTxt
            End If
        End If
        'Cetvrta Linija
        Me.lblPoraka4.Location = New System.Drawing.Point(65, 118)
        Me.lblPoraka4.Size = New System.Drawing.Size(170 + DodSirLbl, 16)
        Me.lblPoraka4.Font = FontFormTxtNum
        ' Txt4 is Nothing unless DodPole4 is Da, so the check keeps it from being touched
        ' otherwise.
        If DodPole4 = DaNe.Da Then
            Txt4.Location = New System.Drawing.Point(240 + DodSirLbl, 118)
            Txt4.Size = New System.Drawing.Size(Me.bSirinaPole + DodSirTxt, Me.bVisinaPole)
            Txt4.TabIndex = 4
            Txt4.Font = FontFormTxtNum
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Setting DialogResult closes a modally shown form and hands Yes to the caller.
    ''' </summary>
    Private Sub KopceDA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopceDA.Click
        Me.DialogResult = DialogResult.Yes
    End Sub
    ''' <summary>
    ''' Reached by a click and, while MozeEsc is True, by Esc through CancelButton; it hands No to
    ''' the caller.
    ''' </summary>
    Private Sub KopceNE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopceNE.Click
        Me.DialogResult = DialogResult.No
    End Sub
    ''' <summary>
    ''' Turns Enter into Tab, so Enter moves to the next field by TabIndex instead of reaching the
    ''' focused control.
    ''' </summary>
    Private Sub Preview_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        If e.KeyChar = ChrW(Keys.Return) Then
            SendKeys.Send(ChrW(Keys.Tab))
            ' Marking the key handled stops the original Enter from reaching the control after the
            ' Tab has been queued.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Down moves focus forward and Up moves it back, but only inside the listed input types.
    ''' </summary>
    Private Sub Preview_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim Dali As Boolean = False
        Try
            ' Matches on the exact runtime type name, so a subclass with another name is not
            ' matched. A null ActiveControl raises an exception, which the Catch shows.
            Select Case Me.ActiveControl.GetType.Name
                Case "TextBox", "NumTextBox", "BridanoSifra", "StrTextBox", "Kluc", "OpstTextBox", "DatumTextBox"
                    Dali = True
            End Select
            If Dali Then
                If e.KeyCode = Keys.Down Then
                    SendKeys.Send(ChrW(Keys.Tab))
                ElseIf e.KeyCode = Keys.Up Then
                    ' In SendKeys, "+" means Shift, so this sends Shift+Tab to move to the
                    ' previous field.
                    SendKeys.Send("+" & ChrW(Keys.Tab))
                End If
            End If
        Catch exc As Exception
            ' Any failure is shown to the user in a message box instead of escaping the key
            ' handler.
            MessageBox.Show(exc.GetBaseException.ToString & " " & exc.Message)
        End Try
    End Sub

End Class
