Option Strict Off
Option Explicit On

Partial Public Class RenveRiaDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class BrivovikDataTable
        Inherits Global.System.Data.TypedTableBase(Of BrivovikRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BoldTra3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBoldTra3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BoldTra4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBoldTra4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BoldTra5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBoldTra5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HotelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHotel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property POSPrinterID2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPOSPrinterID2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FiscalPhoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFiscalPhone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AktivnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAktivno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As BrivovikRow
            Get
                Return CType(Me.Rows(index),BrivovikRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event BrivovikRowChanging As BrivovikRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event BrivovikRowChanged As BrivovikRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event BrivovikRowDeleting As BrivovikRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event BrivovikRowDeleted As BrivovikRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddBrivovikRow(ByVal row As BrivovikRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddBrivovikRow( _
                    ByVal MT As Long,  _
                    ByVal BrBrivovik As Integer,  _
                    ByVal NazivBrivovik As String,  _
                    ByVal POSPrinterID As Integer,  _
                    ByVal Hea1 As String,  _
                    ByVal Hea2 As String,  _
                    ByVal Hea3 As String,  _
                    ByVal Hea4 As String,  _
                    ByVal Hea5 As String,  _
                    ByVal Tra1 As String,  _
                    ByVal Tra2 As String,  _
                    ByVal Tra3 As String,  _
                    ByVal Tra4 As String,  _
                    ByVal Tra5 As String,  _
                    ByVal BoldHea1 As Boolean,  _
                    ByVal BoldHea2 As Boolean,  _
                    ByVal BoldHea3 As Boolean,  _
                    ByVal BoldHea4 As Boolean,  _
                    ByVal BoldHea5 As Boolean,  _
                    ByVal BoldTra1 As Boolean,  _
                    ByVal BoldTra2 As Boolean,  _
                    ByVal BoldTra3 As Boolean,  _
                    ByVal BoldTra4 As Boolean,  _
                    ByVal BoldTra5 As Boolean,  _
                    ByVal Hotel As Boolean,  _
                    ByVal POSPrinterID2 As Integer,  _
                    ByVal FiscalPhone As Boolean,  _
                    ByVal Aktivno As Boolean) As BrivovikRow
            Dim rowBrivovikRow As BrivovikRow = CType(Me.NewRow,BrivovikRow)
            Dim columnValuesArray() As Object = New Object() {MT, BrBrivovik, NazivBrivovik, POSPrinterID, Hea1, Hea2, Hea3, Hea4, Hea5, Tra1, Tra2, Tra3, Tra4, Tra5, BoldHea1, BoldHea2, BoldHea3, BoldHea4, BoldHea5, BoldTra1, BoldTra2, BoldTra3, BoldTra4, BoldTra5, Hotel, POSPrinterID2, FiscalPhone, Aktivno}
            rowBrivovikRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowBrivovikRow)
            Return rowBrivovikRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As BrivovikDataTable = CType(MyBase.Clone,BrivovikDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New BrivovikDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMT = MyBase.Columns("MT")
            Me.columnBrBrivovik = MyBase.Columns("BrBrivovik")
            Me.columnNazivBrivovik = MyBase.Columns("NazivBrivovik")
            Me.columnPOSPrinterID = MyBase.Columns("POSPrinterID")
            Me.columnHea1 = MyBase.Columns("Hea1")
            Me.columnHea2 = MyBase.Columns("Hea2")
            Me.columnHea3 = MyBase.Columns("Hea3")
            Me.columnHea4 = MyBase.Columns("Hea4")
            Me.columnHea5 = MyBase.Columns("Hea5")
            Me.columnTra1 = MyBase.Columns("Tra1")
            Me.columnTra2 = MyBase.Columns("Tra2")
            Me.columnTra3 = MyBase.Columns("Tra3")
            Me.columnTra4 = MyBase.Columns("Tra4")
            Me.columnTra5 = MyBase.Columns("Tra5")
            Me.columnBoldHea1 = MyBase.Columns("BoldHea1")
            Me.columnBoldHea2 = MyBase.Columns("BoldHea2")
            Me.columnBoldHea3 = MyBase.Columns("BoldHea3")
            Me.columnBoldHea4 = MyBase.Columns("BoldHea4")
            Me.columnBoldHea5 = MyBase.Columns("BoldHea5")
            Me.columnBoldTra1 = MyBase.Columns("BoldTra1")
            Me.columnBoldTra2 = MyBase.Columns("BoldTra2")
            Me.columnBoldTra3 = MyBase.Columns("BoldTra3")
            Me.columnBoldTra4 = MyBase.Columns("BoldTra4")
            Me.columnBoldTra5 = MyBase.Columns("BoldTra5")
            Me.columnHotel = MyBase.Columns("Hotel")
            Me.columnPOSPrinterID2 = MyBase.Columns("POSPrinterID2")
            Me.columnFiscalPhone = MyBase.Columns("FiscalPhone")
            Me.columnAktivno = MyBase.Columns("Aktivno")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMT = New Global.System.Data.DataColumn("MT", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMT)
            Me.columnBrBrivovik = New Global.System.Data.DataColumn("BrBrivovik", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrBrivovik)
            Me.columnNazivBrivovik = New Global.System.Data.DataColumn("NazivBrivovik", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazivBrivovik)
            Me.columnPOSPrinterID = New Global.System.Data.DataColumn("POSPrinterID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPOSPrinterID)
            Me.columnHea1 = New Global.System.Data.DataColumn("Hea1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHea1)
            Me.columnHea2 = New Global.System.Data.DataColumn("Hea2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHea2)
            Me.columnHea3 = New Global.System.Data.DataColumn("Hea3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHea3)
            Me.columnHea4 = New Global.System.Data.DataColumn("Hea4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHea4)
            Me.columnHea5 = New Global.System.Data.DataColumn("Hea5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHea5)
            Me.columnTra1 = New Global.System.Data.DataColumn("Tra1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTra1)
            Me.columnTra2 = New Global.System.Data.DataColumn("Tra2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTra2)
            Me.columnTra3 = New Global.System.Data.DataColumn("Tra3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTra3)
            Me.columnTra4 = New Global.System.Data.DataColumn("Tra4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTra4)
            Me.columnTra5 = New Global.System.Data.DataColumn("Tra5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTra5)
            Me.columnBoldHea1 = New Global.System.Data.DataColumn("BoldHea1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoldHea1)
            Me.columnBoldHea2 = New Global.System.Data.DataColumn("BoldHea2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoldHea2)
            Me.columnBoldHea3 = New Global.System.Data.DataColumn("BoldHea3", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoldHea3)
            Me.columnBoldHea4 = New Global.System.Data.DataColumn("BoldHea4", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoldHea4)
            Me.columnBoldHea5 = New Global.System.Data.DataColumn("BoldHea5", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoldHea5)
            Me.columnBoldTra1 = New Global.System.Data.DataColumn("BoldTra1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoldTra1)
            Me.columnBoldTra2 = New Global.System.Data.DataColumn("BoldTra2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoldTra2)
            Me.columnBoldTra3 = New Global.System.Data.DataColumn("BoldTra3", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoldTra3)
            Me.columnBoldTra4 = New Global.System.Data.DataColumn("BoldTra4", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoldTra4)
            Me.columnBoldTra5 = New Global.System.Data.DataColumn("BoldTra5", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoldTra5)
            Me.columnHotel = New Global.System.Data.DataColumn("Hotel", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHotel)
            Me.columnPOSPrinterID2 = New Global.System.Data.DataColumn("POSPrinterID2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPOSPrinterID2)
            Me.columnFiscalPhone = New Global.System.Data.DataColumn("FiscalPhone", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFiscalPhone)
            Me.columnAktivno = New Global.System.Data.DataColumn("Aktivno", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAktivno)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewBrivovikRow() As BrivovikRow
            Return CType(Me.NewRow,BrivovikRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New BrivovikRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(BrivovikRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.BrivovikRowChangedEvent) Is Nothing) Then
                RaiseEvent BrivovikRowChanged(Me, New BrivovikRowChangeEvent(CType(e.Row,BrivovikRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.BrivovikRowChangingEvent) Is Nothing) Then
                RaiseEvent BrivovikRowChanging(Me, New BrivovikRowChangeEvent(CType(e.Row,BrivovikRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.BrivovikRowDeletedEvent) Is Nothing) Then
                RaiseEvent BrivovikRowDeleted(Me, New BrivovikRowChangeEvent(CType(e.Row,BrivovikRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.BrivovikRowDeletingEvent) Is Nothing) Then
                RaiseEvent BrivovikRowDeleting(Me, New BrivovikRowChangeEvent(CType(e.Row,BrivovikRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveBrivovikRow(ByVal row As BrivovikRow)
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
            attribute2.FixedValue = "BrivovikDataTable"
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
    Partial Public Class PorezPDVDataTable
        Inherits Global.System.Data.TypedTableBase(Of PorezPDVRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnStopa As Global.System.Data.DataColumn
        
        Private columnPrerStopa As Global.System.Data.DataColumn
        
        Private columnNaziv As Global.System.Data.DataColumn
        
        Private columnKategorija As Global.System.Data.DataColumn
        
        Private columnNazivRacun As Global.System.Data.DataColumn
        
        Private columnVanjskiID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "PorezPDV"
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
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property StopaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStopa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PrerStopaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrerStopa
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
        Public ReadOnly Property KategorijaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKategorija
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NazivRacunColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazivRacun
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property VanjskiIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVanjskiID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As PorezPDVRow
            Get
                Return CType(Me.Rows(index),PorezPDVRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event PorezPDVRowChanging As PorezPDVRowChangeEventHandler
        
    End Class
    
End Class
