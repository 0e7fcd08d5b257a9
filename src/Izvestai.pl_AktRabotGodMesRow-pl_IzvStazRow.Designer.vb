Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_ObrazecNP1_1Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RabCasovi() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1_1.RabCasoviColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RabCasovi' in table 'pl_ObrazecNP1_1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1_1.RabCasoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NetoPlata() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1_1.NetoPlataColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NetoPlata' in table 'pl_ObrazecNP1_1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1_1.NetoPlataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Izn_Zdr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1_1.Izn_ZdrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Izn_Zdr' in table 'pl_ObrazecNP1_1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1_1.Izn_ZdrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatIsp() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1_1.DatIspColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatIsp' in table 'pl_ObrazecNP1_1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1_1.DatIspColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VkCasovi() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1_1.VkCasoviColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VkCasovi' in table 'pl_ObrazecNP1_1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1_1.VkCasoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BolDenovi() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1_1.BolDenoviColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BolDenovi' in table 'pl_ObrazecNP1_1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1_1.BolDenoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BolCasovi() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1_1.BolCasoviColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BolCasovi' in table 'pl_ObrazecNP1_1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1_1.BolCasoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NetoPlataBol() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1_1.NetoPlataBolColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NetoPlataBol' in table 'pl_ObrazecNP1_1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1_1.NetoPlataBolColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RabotVreme() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1_1.RabotVremeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RabotVreme' in table 'pl_ObrazecNP1_1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1_1.RabotVremeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrekuvCasovi() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_ObrazecNP1_1.PrekuvCasoviColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrekuvCasovi' in table 'pl_ObrazecNP1_1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_ObrazecNP1_1.PrekuvCasoviColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGodMesNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1_1.GodMesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGodMesNull()
            Me(Me.tablepl_ObrazecNP1_1.GodMesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRabDenoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1_1.RabDenoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRabDenoviNull()
            Me(Me.tablepl_ObrazecNP1_1.RabDenoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRabCasoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1_1.RabCasoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRabCasoviNull()
            Me(Me.tablepl_ObrazecNP1_1.RabCasoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNetoPlataNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1_1.NetoPlataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNetoPlataNull()
            Me(Me.tablepl_ObrazecNP1_1.NetoPlataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIzn_ZdrNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1_1.Izn_ZdrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIzn_ZdrNull()
            Me(Me.tablepl_ObrazecNP1_1.Izn_ZdrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatIspNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1_1.DatIspColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatIspNull()
            Me(Me.tablepl_ObrazecNP1_1.DatIspColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVkCasoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1_1.VkCasoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVkCasoviNull()
            Me(Me.tablepl_ObrazecNP1_1.VkCasoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBolDenoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1_1.BolDenoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBolDenoviNull()
            Me(Me.tablepl_ObrazecNP1_1.BolDenoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBolCasoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1_1.BolCasoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBolCasoviNull()
            Me(Me.tablepl_ObrazecNP1_1.BolCasoviColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNetoPlataBolNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1_1.NetoPlataBolColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNetoPlataBolNull()
            Me(Me.tablepl_ObrazecNP1_1.NetoPlataBolColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRabotVremeNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1_1.RabotVremeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRabotVremeNull()
            Me(Me.tablepl_ObrazecNP1_1.RabotVremeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrekuvCasoviNull() As Boolean
            Return Me.IsNull(Me.tablepl_ObrazecNP1_1.PrekuvCasoviColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrekuvCasoviNull()
            Me(Me.tablepl_ObrazecNP1_1.PrekuvCasoviColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_AktRabotGodMesRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_AktRabotGodMes As pl_AktRabotGodMesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_AktRabotGodMes = CType(Me.Table,pl_AktRabotGodMesDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Rab() As Short
            Get
                Try 
                    Return CType(Me(Me.tablepl_AktRabotGodMes.Sifra_RabColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Rab' in table 'pl_AktRabotGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_AktRabotGodMes.Sifra_RabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_AktRabotGodMes.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_AktRabotGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_AktRabotGodMes.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOrg() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_AktRabotGodMes.ImeOrgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOrg' in table 'pl_AktRabotGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_AktRabotGodMes.ImeOrgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Rab_Smetka() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_AktRabotGodMes.Rab_SmetkaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Rab_Smetka' in table 'pl_AktRabotGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_AktRabotGodMes.Rab_SmetkaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatumOd() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_AktRabotGodMes.DatumOdColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumOd' in table 'pl_AktRabotGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_AktRabotGodMes.DatumOdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Mat_Br() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_AktRabotGodMes.Mat_BrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mat_Br' in table 'pl_AktRabotGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_AktRabotGodMes.Mat_BrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatumDo() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_AktRabotGodMes.DatumDoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumDo' in table 'pl_AktRabotGodMes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_AktRabotGodMes.DatumDoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_RabNull() As Boolean
            Return Me.IsNull(Me.tablepl_AktRabotGodMes.Sifra_RabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_RabNull()
            Me(Me.tablepl_AktRabotGodMes.Sifra_RabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_AktRabotGodMes.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_AktRabotGodMes.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeOrgNull() As Boolean
            Return Me.IsNull(Me.tablepl_AktRabotGodMes.ImeOrgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeOrgNull()
            Me(Me.tablepl_AktRabotGodMes.ImeOrgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRab_SmetkaNull() As Boolean
            Return Me.IsNull(Me.tablepl_AktRabotGodMes.Rab_SmetkaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRab_SmetkaNull()
            Me(Me.tablepl_AktRabotGodMes.Rab_SmetkaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumOdNull() As Boolean
            Return Me.IsNull(Me.tablepl_AktRabotGodMes.DatumOdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumOdNull()
            Me(Me.tablepl_AktRabotGodMes.DatumOdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMat_BrNull() As Boolean
            Return Me.IsNull(Me.tablepl_AktRabotGodMes.Mat_BrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMat_BrNull()
            Me(Me.tablepl_AktRabotGodMes.Mat_BrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumDoNull() As Boolean
            Return Me.IsNull(Me.tablepl_AktRabotGodMes.DatumDoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumDoNull()
            Me(Me.tablepl_AktRabotGodMes.DatumDoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_IzvStazRow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_IzvStaz As pl_IzvStazDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_IzvStaz = CType(Me.Table,pl_IzvStazDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Rab() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzvStaz.Sifra_RabColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Rab' in table 'pl_IzvStaz' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzvStaz.Sifra_RabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeRab() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzvStaz.ImeRabColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeRab' in table 'pl_IzvStaz' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzvStaz.ImeRabColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatumOd() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzvStaz.DatumOdColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumOd' in table 'pl_IzvStaz' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzvStaz.DatumOdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DatumDo() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzvStaz.DatumDoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumDo' in table 'pl_IzvStaz' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzvStaz.DatumDoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sifra_Oe() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzvStaz.Sifra_OeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sifra_Oe' in table 'pl_IzvStaz' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzvStaz.Sifra_OeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ImeOrg() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_IzvStaz.ImeOrgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ImeOrg' in table 'pl_IzvStaz' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_IzvStaz.ImeOrgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_RabNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzvStaz.Sifra_RabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_RabNull()
            Me(Me.tablepl_IzvStaz.Sifra_RabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeRabNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzvStaz.ImeRabColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeRabNull()
            Me(Me.tablepl_IzvStaz.ImeRabColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumOdNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzvStaz.DatumOdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumOdNull()
            Me(Me.tablepl_IzvStaz.DatumOdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatumDoNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzvStaz.DatumDoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatumDoNull()
            Me(Me.tablepl_IzvStaz.DatumDoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSifra_OeNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzvStaz.Sifra_OeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSifra_OeNull()
            Me(Me.tablepl_IzvStaz.Sifra_OeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImeOrgNull() As Boolean
            Return Me.IsNull(Me.tablepl_IzvStaz.ImeOrgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImeOrgNull()
            Me(Me.tablepl_IzvStaz.ImeOrgColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_prijavaOdjavaFZORow
        Inherits Global.System.Data.DataRow
        
        Private tablepl_prijavaOdjavaFZO As pl_prijavaOdjavaFZODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepl_prijavaOdjavaFZO = CType(Me.Table,pl_prijavaOdjavaFZODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Reg_Br() As String
            Get
                Try 
                    Return CType(Me(Me.tablepl_prijavaOdjavaFZO.Reg_BrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Reg_Br' in table 'pl_prijavaOdjavaFZO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepl_prijavaOdjavaFZO.Reg_BrColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
