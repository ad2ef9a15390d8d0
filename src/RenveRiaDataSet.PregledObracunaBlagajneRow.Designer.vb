Option Strict Off
Option Explicit On

Partial Public Class RenveRiaDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PristigliCjenikRow
        Inherits Global.System.Data.DataRow
        
        Private tablePristigliCjenik As PristigliCjenikDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMPC2Null()
            Me(Me.tablePristigliCjenik.MPC2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMPC3Null() As Boolean
            Return Me.IsNull(Me.tablePristigliCjenik.MPC3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMPC3Null()
            Me(Me.tablePristigliCjenik.MPC3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMPC4Null() As Boolean
            Return Me.IsNull(Me.tablePristigliCjenik.MPC4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMPC4Null()
            Me(Me.tablePristigliCjenik.MPC4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMPC5Null() As Boolean
            Return Me.IsNull(Me.tablePristigliCjenik.MPC5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMPC5Null()
            Me(Me.tablePristigliCjenik.MPC5Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class PregledPoNaplMjestuRow
        Inherits Global.System.Data.DataRow
        
        Private tablePregledPoNaplMjestu As PregledPoNaplMjestuDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePregledPoNaplMjestu = CType(Me.Table,PregledPoNaplMjestuDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BrRacuna() As String
            Get
                Try 
                    Return CType(Me(Me.tablePregledPoNaplMjestu.BrRacunaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BrRacuna' in table 'PregledPoNaplMjestu' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledPoNaplMjestu.BrRacunaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Datum() As Date
            Get
                Try 
                    Return CType(Me(Me.tablePregledPoNaplMjestu.DatumColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum' in table 'PregledPoNaplMjestu' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledPoNaplMjestu.DatumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DatumRacuna() As Date
            Get
                Try 
                    Return CType(Me(Me.tablePregledPoNaplMjestu.DatumRacunaColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DatumRacuna' in table 'PregledPoNaplMjestu' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledPoNaplMjestu.DatumRacunaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Sat() As Date
            Get
                Try 
                    Return CType(Me(Me.tablePregledPoNaplMjestu.SatColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sat' in table 'PregledPoNaplMjestu' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledPoNaplMjestu.SatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Naziv() As String
            Get
                Try 
                    Return CType(Me(Me.tablePregledPoNaplMjestu.NazivColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Naziv' in table 'PregledPoNaplMjestu' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledPoNaplMjestu.NazivColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledPoNaplMjestu.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'PregledPoNaplMjestu' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledPoNaplMjestu.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ZKI() As String
            Get
                Try 
                    Return CType(Me(Me.tablePregledPoNaplMjestu.ZKIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ZKI' in table 'PregledPoNaplMjestu' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledPoNaplMjestu.ZKIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JIR() As String
            Get
                Try 
                    Return CType(Me(Me.tablePregledPoNaplMjestu.JIRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JIR' in table 'PregledPoNaplMjestu' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledPoNaplMjestu.JIRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBrRacunaNull() As Boolean
            Return Me.IsNull(Me.tablePregledPoNaplMjestu.BrRacunaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBrRacunaNull()
            Me(Me.tablePregledPoNaplMjestu.BrRacunaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDatumNull() As Boolean
            Return Me.IsNull(Me.tablePregledPoNaplMjestu.DatumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDatumNull()
            Me(Me.tablePregledPoNaplMjestu.DatumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDatumRacunaNull() As Boolean
            Return Me.IsNull(Me.tablePregledPoNaplMjestu.DatumRacunaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDatumRacunaNull()
            Me(Me.tablePregledPoNaplMjestu.DatumRacunaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSatNull() As Boolean
            Return Me.IsNull(Me.tablePregledPoNaplMjestu.SatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSatNull()
            Me(Me.tablePregledPoNaplMjestu.SatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNazivNull() As Boolean
            Return Me.IsNull(Me.tablePregledPoNaplMjestu.NazivColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNazivNull()
            Me(Me.tablePregledPoNaplMjestu.NazivColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsIznosNull() As Boolean
            Return Me.IsNull(Me.tablePregledPoNaplMjestu.IznosColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetIznosNull()
            Me(Me.tablePregledPoNaplMjestu.IznosColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsZKINull() As Boolean
            Return Me.IsNull(Me.tablePregledPoNaplMjestu.ZKIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetZKINull()
            Me(Me.tablePregledPoNaplMjestu.ZKIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsJIRNull() As Boolean
            Return Me.IsNull(Me.tablePregledPoNaplMjestu.JIRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetJIRNull()
            Me(Me.tablePregledPoNaplMjestu.JIRColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class PregledObracunaBlagajneRow
        Inherits Global.System.Data.DataRow
        
        Private tablePregledObracunaBlagajne As PregledObracunaBlagajneDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePregledObracunaBlagajne = CType(Me.Table,PregledObracunaBlagajneDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z() As Long
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.ZColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.ZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OsnPDV0() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.OsnPDV0Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OsnPDV0' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.OsnPDV0Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PDV0() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.PDV0Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PDV0' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.PDV0Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OsnPP0() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.OsnPP0Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OsnPP0' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.OsnPP0Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PP0() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.PP0Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PP0' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.PP0Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OsnPDV() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.OsnPDVColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OsnPDV' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.OsnPDVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PDV() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.PDVColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PDV' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.PDVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OsnPP() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.OsnPPColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OsnPP' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.OsnPPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PP() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.PPColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PP' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.PPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Iznos() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.IznosColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Iznos' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.IznosColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Datum() As Date
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.DatumColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.DatumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OsnPDV23() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.OsnPDV23Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OsnPDV23' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.OsnPDV23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PDV23() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.PDV23Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PDV23' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.PDV23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BezPoreza() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.BezPorezaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BezPoreza' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.BezPorezaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Virman() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.VirmanColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Virman' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.VirmanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OsnPDV10() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.OsnPDV10Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OsnPDV10' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.OsnPDV10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PDV10() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.PDV10Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PDV10' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.PDV10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OsnPDV25() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePregledObracunaBlagajne.OsnPDV25Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OsnPDV25' in table 'PregledObracunaBlagajne' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePregledObracunaBlagajne.OsnPDV25Column) = value
            End Set
        End Property
        
    End Class
    
End Class
