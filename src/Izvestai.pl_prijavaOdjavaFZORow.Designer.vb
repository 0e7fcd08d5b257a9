Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_prijavaOdjavaFZORow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dejnost() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.DejnostColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dejnost' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.DejnostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mat_br() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.Mat_brColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mat_br' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.Mat_brColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeFirma() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.ImeFirmaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeFirma' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.ImeFirmaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Adresa() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.AdresaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adresa' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.AdresaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Danocen() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.DanocenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Danocen' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.DanocenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Smetka() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.SmetkaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Smetka' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.SmetkaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Br_ZdrLeg() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.Br_ZdrLegColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Br_ZdrLeg' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.Br_ZdrLegColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MatBr() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.MatBrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MatBr' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.MatBrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MastoReg() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.MastoRegColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MastoReg' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.MastoRegColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AdresaR() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.AdresaRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AdresaR' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.AdresaRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Adresa2() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.Adresa2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Adresa2' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.Adresa2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RbrClen() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.RbrClenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RbrClen' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.RbrClenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_Clen() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.Ime_ClenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_Clen' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.Ime_ClenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mat_brC() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.Mat_brCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mat_brC' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.Mat_brCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OpstinaZivee() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.OpstinaZiveeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OpstinaZivee' in table 'pl_prijavaOdjavaFZO' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.OpstinaZiveeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _E_mail() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO._E_mailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E-mail' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO._E_mailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mesto() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.MestoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mesto' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.MestoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ime_StrSprema() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.Ime_StrSpremaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ime_StrSprema' in table 'pl_prijavaOdjavaFZO' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.Ime_StrSpremaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Srodstvo() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.SrodstvoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Srodstvo' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.SrodstvoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatumPrijava() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.DatumPrijavaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumPrijava' in table 'pl_prijavaOdjavaFZO' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.DatumPrijavaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatumOdjava() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.DatumOdjavaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumOdjava' in table 'pl_prijavaOdjavaFZO' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.DatumOdjavaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReg_BrNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.Reg_BrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReg_BrNull()
            Me(Me.tablepl_prijavaOdjavaFZO.Reg_BrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDejnostNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.DejnostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDejnostNull()
            Me(Me.tablepl_prijavaOdjavaFZO.DejnostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMat_brNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.Mat_brColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMat_brNull()
            Me(Me.tablepl_prijavaOdjavaFZO.Mat_brColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeFirmaNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.ImeFirmaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeFirmaNull()
            Me(Me.tablepl_prijavaOdjavaFZO.ImeFirmaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdresaNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.AdresaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdresaNull()
            Me(Me.tablepl_prijavaOdjavaFZO.AdresaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDanocenNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.DanocenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDanocenNull()
            Me(Me.tablepl_prijavaOdjavaFZO.DanocenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSmetkaNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.SmetkaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSmetkaNull()
            Me(Me.tablepl_prijavaOdjavaFZO.SmetkaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBr_ZdrLegNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.Br_ZdrLegColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBr_ZdrLegNull()
            Me(Me.tablepl_prijavaOdjavaFZO.Br_ZdrLegColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMatBrNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.MatBrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMatBrNull()
            Me(Me.tablepl_prijavaOdjavaFZO.MatBrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_prijavaOdjavaFZO.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMastoRegNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.MastoRegColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMastoRegNull()
            Me(Me.tablepl_prijavaOdjavaFZO.MastoRegColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdresaRNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.AdresaRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdresaRNull()
            Me(Me.tablepl_prijavaOdjavaFZO.AdresaRColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAdresa2Null() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.Adresa2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAdresa2Null()
            Me(Me.tablepl_prijavaOdjavaFZO.Adresa2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRbrClenNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.RbrClenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRbrClenNull()
            Me(Me.tablepl_prijavaOdjavaFZO.RbrClenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_ClenNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.Ime_ClenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_ClenNull()
            Me(Me.tablepl_prijavaOdjavaFZO.Ime_ClenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMat_brCNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.Mat_brCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMat_brCNull()
            Me(Me.tablepl_prijavaOdjavaFZO.Mat_brCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpstinaZiveeNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.OpstinaZiveeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpstinaZiveeNull()
            Me(Me.tablepl_prijavaOdjavaFZO.OpstinaZiveeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_E_mailNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO._E_mailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_E_mailNull()
            Me(Me.tablepl_prijavaOdjavaFZO._E_mailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMestoNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.MestoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMestoNull()
            Me(Me.tablepl_prijavaOdjavaFZO.MestoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIme_StrSpremaNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.Ime_StrSpremaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIme_StrSpremaNull()
            Me(Me.tablepl_prijavaOdjavaFZO.Ime_StrSpremaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSrodstvoNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.SrodstvoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSrodstvoNull()
            Me(Me.tablepl_prijavaOdjavaFZO.SrodstvoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumPrijavaNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.DatumPrijavaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumPrijavaNull()
            Me(Me.tablepl_prijavaOdjavaFZO.DatumPrijavaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumOdjavaNull() As Boolean
            Return Me.IsNull(Me.tablepl_prijavaOdjavaFZO.DatumOdjavaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumOdjavaNull()
            Me(Me.tablepl_prijavaOdjavaFZO.DatumOdjavaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_PreglStazKartVrabRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_PreglStazKartVrab As pl_PreglStazKartVrabDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_PreglStazKartVrab = CType(Me.Table,pl_PreglStazKartVrabDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Rab() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglStazKartVrab.Sifra_RabColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Rab' in table 'pl_PreglStazKartVrab' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglStazKartVrab.Sifra_RabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatumOd() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglStazKartVrab.DatumOdColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumOd' in table 'pl_PreglStazKartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglStazKartVrab.DatumOdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatumDo() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglStazKartVrab.DatumDoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumDo' in table 'pl_PreglStazKartVrab' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglStazKartVrab.DatumDoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Zabeleska() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_PreglStazKartVrab.ZabeleskaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Zabeleska' in table 'pl_PreglStazKartVrab' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tablepl_PreglStazKartVrab.ZabeleskaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_RabNull() As Boolean
            Return Me.IsNull(Me.tablepl_PreglStazKartVrab.Sifra_RabColumn)
        End Function
        
    End Class
    
End Class
