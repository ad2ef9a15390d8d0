' Defines part of a typed data set with two tables: one for payment types and one for POS printer
' settings. The payment-type table turns the base row events into its own typed events and
' supplies an XML schema for the table, adding the data set's schema to a schema set unless an
' identical copy is already there. The printer table builds 17 typed columns when it is
' constructed and keeps references to them in fields. It re-reads those fields by column name
' after cloning or deserialization, so each column property points at the table's current columns.
' Typed rows come from the row-builder override. Each row event first runs the base handler and
' then raises a typed event that wraps the row.
Option Strict Off
Option Explicit On

Partial Public Class RenveRiaDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class VrstePlacanjaDataTable
        Inherits Global.System.Data.TypedTableBase(Of VrstePlacanjaRow)
        
        ''' <summary>
        ''' Calls the base first so handlers of the plain DataTable.RowChanged event run before the
        ''' typed event. The cast expects e.Row to be a VrstePlacanjaRow; a row of any other type
        ''' would throw InvalidCastException before the typed event is raised.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent VrstePlacanjaRowChanged(Me, New VrstePlacanjaRowChangeEvent(CType(e.Row,VrstePlacanjaRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised before a change is applied, base event first and typed event second. An exception
        ''' thrown by a handler of either event propagates out of the edit or add that caused it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent VrstePlacanjaRowChanging(Me, New VrstePlacanjaRowChangeEvent(CType(e.Row,VrstePlacanjaRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised after a row is marked deleted. The row is still in the table with RowState
        ''' Deleted, so handlers can read its original values but not its current ones.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent VrstePlacanjaRowDeleted(Me, New VrstePlacanjaRowChangeEvent(CType(e.Row,VrstePlacanjaRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised before deletion, in the same order as the other overrides: base event, then the
        ''' typed VrstePlacanjaRowDeleting event with the same action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent VrstePlacanjaRowDeleting(Me, New VrstePlacanjaRowChangeEvent(CType(e.Row,VrstePlacanjaRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Takes the row out of the Rows collection rather than marking it deleted. The table then
        ''' keeps no pending delete for it, unlike calling Delete on the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveVrstePlacanjaRow(ByVal row As VrstePlacanjaRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider for the table type. It returns a complex type whose content is any
        ''' number of elements from the XML Schema namespace, followed by one diffgram element, with
        ''' two fixed attributes that name the data set namespace and the table type. As a side
        ''' effect it makes sure the full data set schema is in xs, adding it only when no
        ''' byte-identical schema with the same target namespace is already present.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A fresh data set instance is built only to read its Namespace and its serializable
            ' schema. No rows or state from any live data set are involved.
            Dim ds As RenveRiaDataSet = New RenveRiaDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' MinOccurs 0 with MaxOccurs Decimal.MaxValue lets this wildcard match zero or
            ' unboundedly many inline schema elements.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            ' Lax processing validates matched elements when a schema for them is known and skips
            ' them otherwise.
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1, with MaxOccurs left at its default of 1, requires exactly one diffgram
            ' element after the optional schema content.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' Fixing the attribute to the data set Namespace ties the emitted type to this data
            ' set's target namespace.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "VrstePlacanjaDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' This is the schema that is either found as a duplicate in xs or added to it at the
            ' end.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Only schemas already in xs under the same target namespace can be duplicates. If the
            ' namespace is absent, the comparison is skipped and the schema is added directly.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The data set schema is serialized once into s1. Each candidate in xs is then
                    ' serialized into s2 and compared with it byte by byte.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' Truncating s2 before each candidate is needed because s2 is reused.
                        ' Without it, the bytes of the previous candidate would remain, and the
                        ' length test would compare combined output.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Different lengths mean different text, so this cheap check skips the
                        ' byte loop for most non-matching candidates.
                        If (s1.Length = s2.Length) Then
                            ' Both streams were just written and sit at their ends, so they must
                            ' be rewound before reading.
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Reads one byte from each stream per pass and stops when s1 reaches
                            ' its end or two bytes differ. For two 3-byte streams that differ at
                            ' the first byte, the read moves s1 to position 1, the loop exits, and
                            ' 1 is not 3, so the next candidate is tried.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' s1 at its end means the loop ran out of bytes without stopping
                            ' early, so the candidate counts as identical.
                            If (s1.Position = s1.Length) Then
                                ' An identical schema is already in xs, so the type is returned
                                ' without adding a second copy. The Finally block still closes
                                ' both streams.
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Runs on normal exit, on the early Return and on exceptions, so both memory
                    ' streams are closed on every path out of the Try.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when xs had no schema for the target namespace or no candidate matched byte
            ' for byte.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class POSPrinteriDataTable
        Inherits Global.System.Data.TypedTableBase(Of POSPrinteriRow)
        
        ''' <summary>
        ''' Cached references to this table's columns, one per column. InitClass creates them for a
        ''' new table, and InitVars re-reads them by name after deserialization or cloning. The
        ''' column properties below return these fields directly.
        ''' </summary>
        Private columnIDPrintera As Global.System.Data.DataColumn
        
        Private columnNazivPrintera As Global.System.Data.DataColumn
        
        Private columnZnakovaURedu As Global.System.Data.DataColumn
        
        Private columnESCBold As Global.System.Data.DataColumn
        
        Private columnESCUnBold As Global.System.Data.DataColumn
        
        Private columnESCNoz As Global.System.Data.DataColumn
        
        Private columnESCLadica As Global.System.Data.DataColumn
        
        Private columnFeed As Global.System.Data.DataColumn
        
        Private columnInit As Global.System.Data.DataColumn
        
        Private columnESCSlika As Global.System.Data.DataColumn
        
        Private columnESCSlip As Global.System.Data.DataColumn
        
        Private columnESCKontrolna As Global.System.Data.DataColumn
        
        Private columnPrintajHeader As Global.System.Data.DataColumn
        
        Private columnPrintajFooter As Global.System.Data.DataColumn
        
        Private columnFeedSlipHeader As Global.System.Data.DataColumn
        
        Private columnESCSlipKrajPapira As Global.System.Data.DataColumn
        
        Private columnSlipBrojRedova As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Sets the table name before building columns. BeginInit and EndInit bracket InitClass so
        ''' the columns are added as one initialization step.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "POSPrinteri"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from another table but does not call InitClass or InitVars,
        ''' so the column fields stay Nothing here. CaseSensitive, Locale and Namespace are copied
        ''' only when the source table differs from its own data set; otherwise this table keeps the
        ''' values it inherits from its container. table.DataSet must not be Nothing, or the
        ''' comparisons throw NullReferenceException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their ToString names, so two culture objects with the same
            ' name count as equal and are not copied.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base constructor restores the columns from serialized data. InitVars then points the
        ''' cached column fields at those restored columns by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Returns the cached field. This can be Nothing when the table was built by the Friend
        ''' constructor and InitVars has not run.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IDPrinteraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDPrintera
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NazivPrinteraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazivPrintera
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ZnakovaUReduColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZnakovaURedu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ESCBoldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESCBold
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ESCUnBoldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESCUnBold
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ESCNozColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESCNoz
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ESCLadicaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESCLadica
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FeedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ESCSlikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESCSlika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ESCSlipColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESCSlip
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ESCKontrolnaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESCKontrolna
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PrintajHeaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrintajHeader
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PrintajFooterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrintajFooter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FeedSlipHeaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFeedSlipHeader
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ESCSlipKrajPapiraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESCSlipKrajPapira
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SlipBrojRedovaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSlipBrojRedova
            End Get
        End Property
        
        ''' <summary>
        ''' Hidden from designer property grids. It simply mirrors Rows.Count.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Typed indexer over Rows. An index outside 0 to Count minus 1 throws from the underlying
        ''' row collection, and the cast relies on NewRowFromBuilder having created the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As POSPrinteriRow
            Get
                Return CType(Me.Rows(index),POSPrinteriRow)
            End Get
        End Property
        
        ''' <summary>
        ''' These four typed events are raised by the OnRow overrides below, each after the matching
        ''' base DataTable event.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event POSPrinteriRowChanging As POSPrinteriRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event POSPrinteriRowChanged As POSPrinteriRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event POSPrinteriRowDeleting As POSPrinteriRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event POSPrinteriRowDeleted As POSPrinteriRowChangeEventHandler
        
        ''' <summary>
        ''' Adds an existing typed row, usually one from NewPOSPrinteriRow. A row that is already in
        ''' this table or belongs to another table is rejected by Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddPOSPrinteriRow(ByVal row As POSPrinteriRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds and adds a row in one call. The argument order must match the column order
        ''' created in InitClass: IDPrintera goes to ordinal 0, NazivPrintera to 1, and so on until
        ''' SlipBrojRedova at 16. Reordering columns without changing this array would put values
        ''' into the wrong columns or fail on type conversion.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddPOSPrinteriRow(ByVal IDPrintera As Integer, ByVal NazivPrintera As String, ByVal ZnakovaURedu As Integer, ByVal ESCBold As String, ByVal ESCUnBold As String, ByVal ESCNoz As String, ByVal ESCLadica As String, ByVal Feed As Integer, ByVal Init As String, ByVal ESCSlika As String, ByVal ESCSlip As String, ByVal ESCKontrolna As String, ByVal PrintajHeader As Boolean, ByVal PrintajFooter As Boolean, ByVal FeedSlipHeader As Integer, ByVal ESCSlipKrajPapira As String, ByVal SlipBrojRedova As Integer) As POSPrinteriRow
            Dim rowPOSPrinteriRow As POSPrinteriRow = CType(Me.NewRow,POSPrinteriRow)
            Dim columnValuesArray() As Object = New Object() {IDPrintera, NazivPrintera, ZnakovaURedu, ESCBold, ESCUnBold, ESCNoz, ESCLadica, Feed, Init, ESCSlika, ESCSlip, ESCKontrolna, PrintajHeader, PrintajFooter, FeedSlipHeader, ESCSlipKrajPapira, SlipBrojRedova}
            ' ItemArray assigns the values by ordinal while the row is still detached. Rows.Add
            ' then attaches it and raises the row events.
            rowPOSPrinteriRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowPOSPrinteriRow)
            Return rowPOSPrinteriRow
        End Function
        
        ''' <summary>
        ''' The base Clone creates the new table through CreateInstance. InitVars then re-reads the
        ''' column fields from the clone's Columns, so the clone's properties refer to its own
        ''' columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As POSPrinteriDataTable = CType(MyBase.Clone,POSPrinteriDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Lets base operations such as Clone create a POSPrinteriDataTable instead of a plain
        ''' DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New POSPrinteriDataTable()
        End Function
        
        ''' <summary>
        ''' Looks up each column by name. A name with no matching column leaves its field Nothing,
        ''' so these names must stay equal to the ones used in InitClass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnIDPrintera = MyBase.Columns("IDPrintera")
            Me.columnNazivPrintera = MyBase.Columns("NazivPrintera")
            Me.columnZnakovaURedu = MyBase.Columns("ZnakovaURedu")
            Me.columnESCBold = MyBase.Columns("ESCBold")
            Me.columnESCUnBold = MyBase.Columns("ESCUnBold")
            Me.columnESCNoz = MyBase.Columns("ESCNoz")
            Me.columnESCLadica = MyBase.Columns("ESCLadica")
            Me.columnFeed = MyBase.Columns("Feed")
            Me.columnInit = MyBase.Columns("Init")
            Me.columnESCSlika = MyBase.Columns("ESCSlika")
            Me.columnESCSlip = MyBase.Columns("ESCSlip")
            Me.columnESCKontrolna = MyBase.Columns("ESCKontrolna")
            Me.columnPrintajHeader = MyBase.Columns("PrintajHeader")
            Me.columnPrintajFooter = MyBase.Columns("PrintajFooter")
            Me.columnFeedSlipHeader = MyBase.Columns("FeedSlipHeader")
            Me.columnESCSlipKrajPapira = MyBase.Columns("ESCSlipKrajPapira")
            Me.columnSlipBrojRedova = MyBase.Columns("SlipBrojRedova")
        End Sub
        
        ''' <summary>
        ''' Creates the 17 columns in a fixed order that sets their ordinals 0 to 16, which
        ''' AddPOSPrinteriRow depends on. Counts and IDs are Integer, the ESC, Init and name fields
        ''' are String, and the two Printaj flags are Boolean. No default values are given, and
        ''' Element mapping writes each column as a child element in XML.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnIDPrintera = New Global.System.Data.DataColumn("IDPrintera", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDPrintera)
            Me.columnNazivPrintera = New Global.System.Data.DataColumn("NazivPrintera", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazivPrintera)
            Me.columnZnakovaURedu = New Global.System.Data.DataColumn("ZnakovaURedu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZnakovaURedu)
            Me.columnESCBold = New Global.System.Data.DataColumn("ESCBold", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnESCBold)
            Me.columnESCUnBold = New Global.System.Data.DataColumn("ESCUnBold", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnESCUnBold)
            Me.columnESCNoz = New Global.System.Data.DataColumn("ESCNoz", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnESCNoz)
            Me.columnESCLadica = New Global.System.Data.DataColumn("ESCLadica", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnESCLadica)
            Me.columnFeed = New Global.System.Data.DataColumn("Feed", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeed)
            Me.columnInit = New Global.System.Data.DataColumn("Init", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInit)
            Me.columnESCSlika = New Global.System.Data.DataColumn("ESCSlika", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnESCSlika)
            Me.columnESCSlip = New Global.System.Data.DataColumn("ESCSlip", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnESCSlip)
            Me.columnESCKontrolna = New Global.System.Data.DataColumn("ESCKontrolna", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnESCKontrolna)
            Me.columnPrintajHeader = New Global.System.Data.DataColumn("PrintajHeader", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrintajHeader)
            Me.columnPrintajFooter = New Global.System.Data.DataColumn("PrintajFooter", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrintajFooter)
            Me.columnFeedSlipHeader = New Global.System.Data.DataColumn("FeedSlipHeader", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFeedSlipHeader)
            Me.columnESCSlipKrajPapira = New Global.System.Data.DataColumn("ESCSlipKrajPapira", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnESCSlipKrajPapira)
            Me.columnSlipBrojRedova = New Global.System.Data.DataColumn("SlipBrojRedova", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSlipBrojRedova)
        End Sub
        
        ''' <summary>
        ''' Returns a detached typed row with this table's schema. It is not part of Rows until it
        ''' is passed to AddPOSPrinteriRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewPOSPrinteriRow() As POSPrinteriRow
            Return CType(Me.NewRow,POSPrinteriRow)
        End Function
        
        ''' <summary>
        ''' Base NewRow calls this, so every row made by the table is a POSPrinteriRow and the casts
        ''' in Item and the event overrides succeed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New POSPrinteriRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base table which row type it holds.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(POSPrinteriRow)
        End Function
        
        ''' <summary>
        ''' Base RowChanged first, then the typed POSPrinteriRowChanged event with the same row and
        ''' action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent POSPrinteriRowChanged(Me, New POSPrinteriRowChangeEvent(CType(e.Row,POSPrinteriRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised before the change is applied. An exception from a handler propagates out of the
        ''' triggering edit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent POSPrinteriRowChanging(Me, New POSPrinteriRowChangeEvent(CType(e.Row,POSPrinteriRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised after the row is marked deleted, when only its original values are still
        ''' readable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent POSPrinteriRowDeleted(Me, New POSPrinteriRowChangeEvent(CType(e.Row,POSPrinteriRow), e.Action))
        End Sub
        
    End Class
    
End Class
