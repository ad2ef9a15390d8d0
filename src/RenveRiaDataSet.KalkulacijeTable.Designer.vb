Option Strict Off
Option Explicit On

Partial Public Class RenveRiaDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class KalkulacijeDataTable
        Inherits Global.System.Data.TypedTableBase(Of KalkulacijeRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event KalkulacijeRowChanging As KalkulacijeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event KalkulacijeRowChanged As KalkulacijeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event KalkulacijeRowDeleting As KalkulacijeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event KalkulacijeRowDeleted As KalkulacijeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddKalkulacijeRow(ByVal row As KalkulacijeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddKalkulacijeRow( _
                    ByVal ID As Long,  _
                    ByVal RB As Integer,  _
                    ByVal IDArtikla As Long,  _
                    ByVal Naziv As String,  _
                    ByVal ZadnjaCijena As Decimal,  _
                    ByVal FakturnaCijena As Decimal,  _
                    ByVal RbtZbroj As Boolean,  _
                    ByVal RbtOsnovni_P As Decimal,  _
                    ByVal RbtOsnovni_KN As Decimal,  _
                    ByVal RbtDodatni1_P As Decimal,  _
                    ByVal RbtDodatni1_KN As Decimal,  _
                    ByVal RbtDodatni2_P As Decimal,  _
                    ByVal RbtDodatni2_KN As Decimal,  _
                    ByVal RbtDodatni3_P As Decimal,  _
                    ByVal RbtDodatni3_KN As Decimal,  _
                    ByVal RbtDodatni4_P As Decimal,  _
                    ByVal RbtDodatni4_KN As Decimal,  _
                    ByVal RbtDodatni5_P As Decimal,  _
                    ByVal RbtDodatni5_KN As Decimal,  _
                    ByVal UkupniRabat_P As Decimal,  _
                    ByVal UkupniRabat_KN As Decimal,  _
                    ByVal NC As Decimal,  _
                    ByVal Marza_P As Decimal,  _
                    ByVal Marza_KN As Decimal,  _
                    ByVal PDV_P As Decimal,  _
                    ByVal PDV_KN As Decimal,  _
                    ByVal Ambalaza As Decimal,  _
                    ByVal MPC As Decimal,  _
                    ByVal Kolicina As Decimal,  _
                    ByVal EAN As String,  _
                    ByVal Sifra As String,  _
                    ByVal ZavisniTrosak As Decimal,  _
                    ByVal NazivJMJ As String) As KalkulacijeRow
            Dim rowKalkulacijeRow As KalkulacijeRow = CType(Me.NewRow,KalkulacijeRow)
            Dim columnValuesArray() As Object = New Object() {ID, RB, IDArtikla, Naziv, ZadnjaCijena, FakturnaCijena, RbtZbroj, RbtOsnovni_P, RbtOsnovni_KN, RbtDodatni1_P, RbtDodatni1_KN, RbtDodatni2_P, RbtDodatni2_KN, RbtDodatni3_P, RbtDodatni3_KN, RbtDodatni4_P, RbtDodatni4_KN, RbtDodatni5_P, RbtDodatni5_KN, UkupniRabat_P, UkupniRabat_KN, NC, Marza_P, Marza_KN, PDV_P, PDV_KN, Ambalaza, MPC, Kolicina, EAN, Sifra, ZavisniTrosak, NazivJMJ}
            rowKalkulacijeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowKalkulacijeRow)
            Return rowKalkulacijeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As KalkulacijeDataTable = CType(MyBase.Clone,KalkulacijeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New KalkulacijeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnRB = MyBase.Columns("RB")
            Me.columnIDArtikla = MyBase.Columns("IDArtikla")
            Me.columnNaziv = MyBase.Columns("Naziv")
            Me.columnZadnjaCijena = MyBase.Columns("ZadnjaCijena")
            Me.columnFakturnaCijena = MyBase.Columns("FakturnaCijena")
            Me.columnRbtZbroj = MyBase.Columns("RbtZbroj")
            Me.columnRbtOsnovni_P = MyBase.Columns("RbtOsnovni_P")
            Me.columnRbtOsnovni_KN = MyBase.Columns("RbtOsnovni_KN")
            Me.columnRbtDodatni1_P = MyBase.Columns("RbtDodatni1_P")
            Me.columnRbtDodatni1_KN = MyBase.Columns("RbtDodatni1_KN")
            Me.columnRbtDodatni2_P = MyBase.Columns("RbtDodatni2_P")
            Me.columnRbtDodatni2_KN = MyBase.Columns("RbtDodatni2_KN")
            Me.columnRbtDodatni3_P = MyBase.Columns("RbtDodatni3_P")
            Me.columnRbtDodatni3_KN = MyBase.Columns("RbtDodatni3_KN")
            Me.columnRbtDodatni4_P = MyBase.Columns("RbtDodatni4_P")
            Me.columnRbtDodatni4_KN = MyBase.Columns("RbtDodatni4_KN")
            Me.columnRbtDodatni5_P = MyBase.Columns("RbtDodatni5_P")
            Me.columnRbtDodatni5_KN = MyBase.Columns("RbtDodatni5_KN")
            Me.columnUkupniRabat_P = MyBase.Columns("UkupniRabat_P")
            Me.columnUkupniRabat_KN = MyBase.Columns("UkupniRabat_KN")
            Me.columnNC = MyBase.Columns("NC")
            Me.columnMarza_P = MyBase.Columns("Marza_P")
            Me.columnMarza_KN = MyBase.Columns("Marza_KN")
            Me.columnPDV_P = MyBase.Columns("PDV_P")
            Me.columnPDV_KN = MyBase.Columns("PDV_KN")
            Me.columnAmbalaza = MyBase.Columns("Ambalaza")
            Me.columnMPC = MyBase.Columns("MPC")
            Me.columnKolicina = MyBase.Columns("Kolicina")
            Me.columnEAN = MyBase.Columns("EAN")
            Me.columnSifra = MyBase.Columns("Sifra")
            Me.columnZavisniTrosak = MyBase.Columns("ZavisniTrosak")
            Me.columnNazivJMJ = MyBase.Columns("NazivJMJ")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnRB = New Global.System.Data.DataColumn("RB", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRB)
            Me.columnIDArtikla = New Global.System.Data.DataColumn("IDArtikla", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArtikla)
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
            Me.columnZadnjaCijena = New Global.System.Data.DataColumn("ZadnjaCijena", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZadnjaCijena)
            Me.columnFakturnaCijena = New Global.System.Data.DataColumn("FakturnaCijena", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFakturnaCijena)
            Me.columnRbtZbroj = New Global.System.Data.DataColumn("RbtZbroj", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtZbroj)
            Me.columnRbtOsnovni_P = New Global.System.Data.DataColumn("RbtOsnovni_P", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtOsnovni_P)
            Me.columnRbtOsnovni_KN = New Global.System.Data.DataColumn("RbtOsnovni_KN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtOsnovni_KN)
            Me.columnRbtDodatni1_P = New Global.System.Data.DataColumn("RbtDodatni1_P", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtDodatni1_P)
            Me.columnRbtDodatni1_KN = New Global.System.Data.DataColumn("RbtDodatni1_KN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtDodatni1_KN)
            Me.columnRbtDodatni2_P = New Global.System.Data.DataColumn("RbtDodatni2_P", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtDodatni2_P)
            Me.columnRbtDodatni2_KN = New Global.System.Data.DataColumn("RbtDodatni2_KN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtDodatni2_KN)
            Me.columnRbtDodatni3_P = New Global.System.Data.DataColumn("RbtDodatni3_P", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtDodatni3_P)
            Me.columnRbtDodatni3_KN = New Global.System.Data.DataColumn("RbtDodatni3_KN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtDodatni3_KN)
            Me.columnRbtDodatni4_P = New Global.System.Data.DataColumn("RbtDodatni4_P", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtDodatni4_P)
            Me.columnRbtDodatni4_KN = New Global.System.Data.DataColumn("RbtDodatni4_KN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtDodatni4_KN)
            Me.columnRbtDodatni5_P = New Global.System.Data.DataColumn("RbtDodatni5_P", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtDodatni5_P)
            Me.columnRbtDodatni5_KN = New Global.System.Data.DataColumn("RbtDodatni5_KN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtDodatni5_KN)
            Me.columnUkupniRabat_P = New Global.System.Data.DataColumn("UkupniRabat_P", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUkupniRabat_P)
            Me.columnUkupniRabat_KN = New Global.System.Data.DataColumn("UkupniRabat_KN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUkupniRabat_KN)
            Me.columnNC = New Global.System.Data.DataColumn("NC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNC)
            Me.columnMarza_P = New Global.System.Data.DataColumn("Marza_P", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarza_P)
            Me.columnMarza_KN = New Global.System.Data.DataColumn("Marza_KN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarza_KN)
            Me.columnPDV_P = New Global.System.Data.DataColumn("PDV_P", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDV_P)
            Me.columnPDV_KN = New Global.System.Data.DataColumn("PDV_KN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDV_KN)
            Me.columnAmbalaza = New Global.System.Data.DataColumn("Ambalaza", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmbalaza)
            Me.columnMPC = New Global.System.Data.DataColumn("MPC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPC)
            Me.columnKolicina = New Global.System.Data.DataColumn("Kolicina", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKolicina)
            Me.columnEAN = New Global.System.Data.DataColumn("EAN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAN)
            Me.columnSifra = New Global.System.Data.DataColumn("Sifra", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra)
            Me.columnZavisniTrosak = New Global.System.Data.DataColumn("ZavisniTrosak", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZavisniTrosak)
            Me.columnNazivJMJ = New Global.System.Data.DataColumn("NazivJMJ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazivJMJ)
            Me.columnID.AllowDBNull = false
            Me.columnRB.AllowDBNull = false
            Me.columnNaziv.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewKalkulacijeRow() As KalkulacijeRow
            Return CType(Me.NewRow,KalkulacijeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New KalkulacijeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(KalkulacijeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent KalkulacijeRowChanged(Me, New KalkulacijeRowChangeEvent(CType(e.Row,KalkulacijeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent KalkulacijeRowChanging(Me, New KalkulacijeRowChangeEvent(CType(e.Row,KalkulacijeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent KalkulacijeRowDeleted(Me, New KalkulacijeRowChangeEvent(CType(e.Row,KalkulacijeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent KalkulacijeRowDeleting(Me, New KalkulacijeRowChangeEvent(CType(e.Row,KalkulacijeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveKalkulacijeRow(ByVal row As KalkulacijeRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As RenveRiaDataSet = New RenveRiaDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "KalkulacijeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class PregledUskladjenjaZalihaDataTable
        Inherits Global.System.Data.TypedTableBase(Of PregledUskladjenjaZalihaRow)
        
        Private columnMT As Global.System.Data.DataColumn
        
        Private columnNazivMT As Global.System.Data.DataColumn
        
        Private columnGodina As Global.System.Data.DataColumn
        
        Private columnBroj As Global.System.Data.DataColumn
        
        Private columnIDArtikla As Global.System.Data.DataColumn
        
        Private columnNaziv As Global.System.Data.DataColumn
        
        Private columnKolicinaPrije As Global.System.Data.DataColumn
        
        Private columnKolicinaPoslije As Global.System.Data.DataColumn
        
        Private columnNC As Global.System.Data.DataColumn
        
        Private columnRazlika As Global.System.Data.DataColumn
        
        Private columnIznos As Global.System.Data.DataColumn
        
        Private columnDatum As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "PregledUskladjenjaZaliha"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NazivMTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazivMT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GodinaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodina
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BrojColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBroj
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IDArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArtikla
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property KolicinaPrijeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicinaPrije
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property KolicinaPoslijeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicinaPoslije
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNC
            End Get
        End Property
        
    End Class
    
End Class
