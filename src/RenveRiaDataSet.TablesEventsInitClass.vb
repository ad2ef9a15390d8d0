' Parts of the typed DataSet RenveRiaDataSet that none of its pieces (RenveRiaDataSet*.Designer.vb,
' RenveRiaDataSet.vb, RenveRiaDataSet1*) hold: the DataSet's InitClass, the row-change delegates and
' event classes the tables raise, and the table and row classes (or the members of them) that the
' pieces call but lack. Columns are taken from the pieces: the table's InitClass, the row's
' properties and the table adapters' column mappings.
Option Strict Off
Option Explicit On

Partial Public Class RenveRiaDataSet

    Partial Public Class KalkulacijeGridDataTable
        Inherits Global.System.Data.TypedTableBase(Of KalkulacijeGridRow)

        ''' <summary>
        ''' Each column field starts as Nothing. It gets its DataColumn either from InitClass, when
        ''' a new table builds its own columns, or from InitVars, which looks up columns already in
        ''' the collection by name. The Column properties below return these fields as they are, so
        ''' a property reads Nothing until one of the two has run on this instance.
        ''' </summary>
        Private columnID As Global.System.Data.DataColumn
        Private columnRB As Global.System.Data.DataColumn
        Private columnIDArtikla As Global.System.Data.DataColumn
        Private columnNaziv As Global.System.Data.DataColumn
        Private columnZadnjaCijena As Global.System.Data.DataColumn
        Private columnFakturnaCijena As Global.System.Data.DataColumn
        Private columnRbtZbroj As Global.System.Data.DataColumn
        Private columnRbtOsnovni_P As Global.System.Data.DataColumn
        Private columnRbtOsnovni_KN As Global.System.Data.DataColumn
        Private columnRbtDodatni1_P As Global.System.Data.DataColumn
        Private columnRbtDodatni1_KN As Global.System.Data.DataColumn
        Private columnRbtDodatni2_P As Global.System.Data.DataColumn
        Private columnRbtDodatni2_KN As Global.System.Data.DataColumn
        Private columnRbtDodatni3_P As Global.System.Data.DataColumn
        Private columnRbtDodatni3_KN As Global.System.Data.DataColumn
        Private columnRbtDodatni4_P As Global.System.Data.DataColumn
        Private columnRbtDodatni4_KN As Global.System.Data.DataColumn
        Private columnRbtDodatni5_P As Global.System.Data.DataColumn
        Private columnRbtDodatni5_KN As Global.System.Data.DataColumn
        Private columnUkupniRabat_P As Global.System.Data.DataColumn
        Private columnUkupniRabat_KN As Global.System.Data.DataColumn
        Private columnNC As Global.System.Data.DataColumn
        Private columnMarza_P As Global.System.Data.DataColumn
        Private columnMarza_KN As Global.System.Data.DataColumn
        Private columnPDV_P As Global.System.Data.DataColumn
        Private columnPDV_KN As Global.System.Data.DataColumn
        Private columnAmbalaza As Global.System.Data.DataColumn
        Private columnMPC As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named KalkulacijeGrid that holds all 28 of its columns. InitClass runs
        ''' between BeginInit and EndInit, so all the columns go in while the table is marked as
        ''' initializing, and EndInit then completes that initialization in one step. CreateInstance
        ''' also calls this constructor, so a clone starts from the same full column set.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The name is set before any column is added, and it is the name the DataSet's Tables
            ' collection keys on. Tables("KalkulacijeGrid") finds this table. Adding a second
            ' table with the same name to one DataSet throws a DuplicateNameException.
            Me.TableName = "KalkulacijeGrid"
            ' From here until EndInit the table is in initialization, so the column additions in
            ' InitClass are collected first and finished together.
            Me.BeginInit
            Me.InitClass
            ' Completes the initialization that BeginInit opened. After this call the table
            ' behaves as fully built, and code may add rows to it.
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Makes a new KalkulacijeGrid table that copies another table's table-level settings but
        ''' adds none of its columns. This constructor neither calls InitClass nor InitVars, so
        ''' every Column property of the new instance reads Nothing unless something fills the
        ''' fields later. The source's DataSet is read without a check, so a source table that
        ''' belongs to no DataSet raises a NullReferenceException at the first comparison.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive is copied only where the source departs from its DataSet. For example,
            ' a DataSet with CaseSensitive False holding a source set to True makes this table
            ' case-sensitive, so its Select and sort tell "abc" from "ABC". If both are False,
            ' nothing is set here and this table keeps its default.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their names, not as objects. A source on "hr-HR" inside a
            ' DataSet on "en-US" passes "hr-HR" on. A source whose locale matches the DataSet's
            ' leaves this table's Locale untouched.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            ' Namespace follows the same rule: it is copied only when the source has a namespace
            ' that its DataSet does not share. This affects only how the table is named in XML
            ' written by WriteXml or GetXml.
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied without any comparison. MinimumCapacity only
            ' sizes the initial row storage; it sets no upper limit on the number of rows.
            Me.Prefix = table.Prefix
            ' A source whose MinimumCapacity is 50 gives this table room for 50 rows before its
            ' storage must grow. A table with more rows still works.
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Returns the cached ID column, which InitClass creates as Long, so callers can index rows
        ''' by the DataColumn rather than by the string "ID". After Clone, it returns the clone's
        ''' own column, because Clone calls InitVars.
        ''' </summary>
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        ''' <summary>
        ''' InitClass types RB as Integer, so it takes values up to 2,147,483,647. A larger assigned
        ''' value is refused with an exception rather than wrapped.
        ''' </summary>
        Public ReadOnly Property RBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRB
            End Get
        End Property

        ''' <summary>
        ''' IDArtikla is Long here, as it is in most tables of this DataSet. A value copied from
        ''' another table's IDArtikla column therefore needs no narrowing.
        ''' </summary>
        Public ReadOnly Property IDArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArtikla
            End Get
        End Property

        ''' <summary>
        ''' Returns the String column Naziv. Null text is stored as DBNull, because the column keeps
        ''' the default AllowDBNull of True.
        ''' </summary>
        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property

        ''' <summary>
        ''' ZadnjaCijena is Decimal, which keeps decimal fractions exact. Adding 0.1 and 0.2 in it
        ''' gives exactly 0.3, where a Double would give 0.30000000000000004.
        ''' </summary>
        Public ReadOnly Property ZadnjaCijenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZadnjaCijena
            End Get
        End Property

        Public ReadOnly Property FakturnaCijenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFakturnaCijena
            End Get
        End Property

        ''' <summary>
        ''' The only Boolean column of this table. A row read before RbtZbroj is set holds DBNull
        ''' there, not False, so a check on it must first test for null.
        ''' </summary>
        Public ReadOnly Property RbtZbrojColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtZbroj
            End Get
        End Property

        ''' <summary>
        ''' RbtOsnovni_P and the other Decimal columns up to RbtDodatni4_P convert an assigned value
        ''' to Decimal. A value that cannot convert, such as the text "abc", makes the assignment
        ''' throw an ArgumentException.
        ''' </summary>
        Public ReadOnly Property RbtOsnovni_PColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtOsnovni_P
            End Get
        End Property

        ''' <summary>
        ''' RbtOsnovni_KN is Decimal as well. A Decimal assigned here is stored unchanged, with its
        ''' scale: 12.50 stays 12.50 and does not become 12.5.
        ''' </summary>
        Public ReadOnly Property RbtOsnovni_KNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtOsnovni_KN
            End Get
        End Property

        Public ReadOnly Property RbtDodatni1_PColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni1_P
            End Get
        End Property

        Public ReadOnly Property RbtDodatni1_KNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni1_KN
            End Get
        End Property

        Public ReadOnly Property RbtDodatni2_PColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni2_P
            End Get
        End Property

        Public ReadOnly Property RbtDodatni2_KNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni2_KN
            End Get
        End Property

        Public ReadOnly Property RbtDodatni3_PColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni3_P
            End Get
        End Property

        Public ReadOnly Property RbtDodatni3_KNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni3_KN
            End Get
        End Property

        Public ReadOnly Property RbtDodatni4_PColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni4_P
            End Get
        End Property

        ''' <summary>
        ''' Unlike RbtDodatni4_P beside it, this column is typed Object. A value assigned to it is
        ''' kept without any conversion.
        ''' </summary>
        Public ReadOnly Property RbtDodatni4_KNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni4_KN
            End Get
        End Property

        ''' <summary>
        ''' Returns the column that InitClass adds as "NC" with type Object.
        ''' </summary>
        Public ReadOnly Property NCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNC
            End Get
        End Property

        ''' <summary>
        ''' Ambalaza is typed Object in this table, while in Inventura, Zapisnik and
        ''' KalkulacijeArtikla it is Decimal. Code that moves values between these tables must
        ''' convert them itself.
        ''' </summary>
        Public ReadOnly Property AmbalazaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmbalaza
            End Get
        End Property

        ''' <summary>
        ''' MPC is the last column InitClass adds, so its ordinal is 27 out of 0 to 27. Like the
        ''' eleven columns before it, it is typed Object.
        ''' </summary>
        Public ReadOnly Property MPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPC
            End Get
        End Property

        ''' <summary>
        ''' Rebinds every column field to the column of the same name now in the collection. Clone
        ''' calls it after the base Clone has rebuilt the columns, because the fields would
        ''' otherwise still name columns of the instance's own InitClass. A name with no matching
        ''' column leaves that field, and so its property, Nothing, since the collection's string
        ''' indexer returns Nothing rather than throwing.
        ''' </summary>
        Friend Sub InitVars()
            ' The lookup is by name alone, so renaming a column in InitClass without renaming it
            ' here leaves this field Nothing after a Clone.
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
        End Sub

        ''' <summary>
        ''' Creates the 28 columns in a fixed order and adds each one as soon as it is made. That
        ''' order decides each column's ordinal: ID is 0, Naziv is 3, RbtZbroj is 6 and MPC is 27.
        ''' Code or grids that address columns by index depend on it. Each column has no expression,
        ''' so none is computed, and each uses MappingType.Element, so WriteXml writes it as a child
        ''' element of its row.
        ''' </summary>
        Private Sub InitClass()
            ' The first column, ID, is Long (Int64), whose range reaches
            ' 9,223,372,036,854,775,807, far past Integer's 2,147,483,647.
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnRB = New Global.System.Data.DataColumn("RB", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRB)
            Me.columnIDArtikla = New Global.System.Data.DataColumn("IDArtikla", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArtikla)
            ' Naziv is the only String column here. It has no MaxLength set, so text of any length
            ' is accepted.
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
            ' ZadnjaCijena and FakturnaCijena are the first two Decimal columns. A Decimal keeps
            ' up to 28 significant digits without rounding them to binary.
            Me.columnZadnjaCijena = New Global.System.Data.DataColumn("ZadnjaCijena", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZadnjaCijena)
            Me.columnFakturnaCijena = New Global.System.Data.DataColumn("FakturnaCijena", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFakturnaCijena)
            ' A Boolean column stores True, False or DBNull. No default value is given, so a new
            ' row starts with DBNull in RbtZbroj.
            Me.columnRbtZbroj = New Global.System.Data.DataColumn("RbtZbroj", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtZbroj)
            ' The discount columns come in _P and _KN pairs, always added _P first. So
            ' RbtOsnovni_P is ordinal 7 and RbtOsnovni_KN is ordinal 8, and each later pair
            ' follows two places on.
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
            ' From RbtDodatni4_KN on, every column is typed Object: twelve columns, ending with
            ' MPC. A value assigned to them keeps its own type, so a Decimal 12.5 stays a Decimal
            ' and the string "12,5" stays a String, and code reading them must convert. A grid
            ' column generated from one of them has ValueType Object, which is the kind of cell
            ' MonoKontrole keeps as text while it is being edited.
            Me.columnRbtDodatni4_KN = New Global.System.Data.DataColumn("RbtDodatni4_KN", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtDodatni4_KN)
            ' RbtDodatni5_P and RbtDodatni5_KN are both Object, so this pair converts nothing. The
            ' RbtDodatni1 to RbtDodatni3 pairs above are Decimal on both sides.
            Me.columnRbtDodatni5_P = New Global.System.Data.DataColumn("RbtDodatni5_P", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtDodatni5_P)
            Me.columnRbtDodatni5_KN = New Global.System.Data.DataColumn("RbtDodatni5_KN", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbtDodatni5_KN)
            ' UkupniRabat_P and UkupniRabat_KN are Object. Comparing a stored Decimal 0 with a
            ' stored Integer 0 through Object.Equals gives False, so code that compares values
            ' read from these columns should convert them first.
            Me.columnUkupniRabat_P = New Global.System.Data.DataColumn("UkupniRabat_P", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUkupniRabat_P)
            Me.columnUkupniRabat_KN = New Global.System.Data.DataColumn("UkupniRabat_KN", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUkupniRabat_KN)
            ' NC is added here with type Object at ordinal 21.
            Me.columnNC = New Global.System.Data.DataColumn("NC", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNC)
            Me.columnMarza_P = New Global.System.Data.DataColumn("Marza_P", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarza_P)
            ' Marza_KN, like Marza_P before it, accepts any value. Storing a String in one row and
            ' a Decimal in another is allowed, and each row keeps its own value's type.
            Me.columnMarza_KN = New Global.System.Data.DataColumn("Marza_KN", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarza_KN)
            Me.columnPDV_P = New Global.System.Data.DataColumn("PDV_P", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDV_P)
            Me.columnPDV_KN = New Global.System.Data.DataColumn("PDV_KN", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDV_KN)
            Me.columnAmbalaza = New Global.System.Data.DataColumn("Ambalaza", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmbalaza)
            ' MPC closes the list at ordinal 27. A column added after it would take ordinal 28 and
            ' leave every existing index unchanged.
            Me.columnMPC = New Global.System.Data.DataColumn("MPC", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPC)
        End Sub

        ''' <summary>
        ''' Returns a copy of the schema with no rows. The base Clone gets a new instance from
        ''' CreateInstance, so that instance's constructor runs InitClass, and then the base Clone
        ''' rebuilds the clone's columns from this table's schema. The fields set by the clone's own
        ''' InitClass then no longer name the clone's columns, so InitVars binds them again by name.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The cast cannot fail, because CreateInstance always returns a
            ' KalkulacijeGridDataTable.
            Dim cln As KalkulacijeGridDataTable = CType(MyBase.Clone,KalkulacijeGridDataTable)
            ' Without this call, IDColumn and the other Column properties of the clone would
            ' return columns that belong to none of the clone's current columns.
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' DataTable's Clone and Copy call this to get an empty instance of the same typed class.
        ''' Because it calls the public constructor, that instance already has TableName
        ''' "KalkulacijeGrid" and all 28 columns before the base class copies anything in.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New KalkulacijeGridDataTable()
        End Function

        ''' <summary>
        ''' DataTable.NewRow, and every load of rows, makes its rows through this method. Every row
        ''' of the table is therefore a KalkulacijeGridRow and can be cast to it.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New KalkulacijeGridRow(builder)
        End Function

        ''' <summary>
        ''' DataTable uses the type returned here whenever it makes arrays of rows, such as the ones
        ''' Select returns. Their elements are KalkulacijeGridRow objects.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(KalkulacijeGridRow)
        End Function
    End Class

    Partial Public Class PrimkeGridDataTable


        ''' <summary>
        ''' Builds a table named PrimkeGrid. The table's InitClass runs between BeginInit and
        ''' EndInit, so its columns are in place before this constructor returns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' PrimkeGrid is the name that the DataSet's Tables collection and any name lookup such
            ' as Tables("PrimkeGrid") use.
            Me.TableName = "PrimkeGrid"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies the settings of an existing table into a new PrimkeGrid table, with no columns
        ''' and no column fields set. CaseSensitive, Locale and Namespace are copied only where the
        ''' source differs from its own DataSet; Prefix and MinimumCapacity are always copied. A
        ''' source outside any DataSet raises a NullReferenceException at the first comparison.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Comparing by name means a source whose Locale is a different CultureInfo object with
            ' the same name counts as equal, so nothing is copied.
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
        ''' Returns the IDGlave column field. Like the other properties here, it is only as current
        ''' as the last InitClass or InitVars that set the field.
        ''' </summary>
        Public ReadOnly Property IDGlaveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDGlave
            End Get
        End Property

        Public ReadOnly Property BrStavkeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrStavke
            End Get
        End Property

        Public ReadOnly Property IDArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArtikla
            End Get
        End Property

        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property

        ''' <summary>
        ''' Returns the Kolicina column field. In MedjuSkl, Povratnice and Kalkulacije a column of
        ''' this name is created as Decimal.
        ''' </summary>
        Public ReadOnly Property KolicinaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicina
            End Get
        End Property

        Public ReadOnly Property NCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNC
            End Get
        End Property

        Public ReadOnly Property FakturnaCijenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFakturnaCijena
            End Get
        End Property

        ''' <summary>
        ''' Returns the Rabat column field. Rabat and RabatIznos come as a pair here, as they do in
        ''' Povratnice and Zapisnik.
        ''' </summary>
        Public ReadOnly Property RabatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRabat
            End Get
        End Property

        Public ReadOnly Property RabatIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRabatIznos
            End Get
        End Property

        Public ReadOnly Property MarzaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarza
            End Get
        End Property

        Public ReadOnly Property MarzaIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarzaIznos
            End Get
        End Property

        ''' <summary>
        ''' Returns the PDVID column field. In the tables where InitClass is shown here, PDVID is
        ''' always Integer, while PDVStopa and PDVIznos beside it are Decimal.
        ''' </summary>
        Public ReadOnly Property PDVIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVID
            End Get
        End Property

        Public ReadOnly Property PDVStopaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVStopa
            End Get
        End Property

        Public ReadOnly Property PDVIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVIznos
            End Get
        End Property

        Public ReadOnly Property AmbalazaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmbalaza
            End Get
        End Property

        Public ReadOnly Property MPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPC
            End Get
        End Property

        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property

        ''' <summary>
        ''' Returns the EAN column field. Its type differs between tables: String in MedjuSkl and
        ''' Inventura, Object in Povratnice and Otpis.
        ''' </summary>
        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property

        ''' <summary>
        ''' A typed event whose handlers receive a PrimkeGridRowChangeEvent. Its Row is already a
        ''' PrimkeGridRow and its Action is the DataRowAction, so a handler needs no cast. Handlers
        ''' attach with AddHandler or a WithEvents field, like any VB event.
        ''' </summary>
        Public Event PrimkeGridRowChanging As PrimkeGridRowChangeEventHandler

        ''' <summary>
        ''' Has the same PrimkeGridRowChangeEventHandler signature as PrimkeGridRowChanging, so one
        ''' handler method can serve both events and tell them apart only by the event args' Action
        ''' or by which event it was attached to.
        ''' </summary>
        Public Event PrimkeGridRowChanged As PrimkeGridRowChangeEventHandler

        ''' <summary>
        ''' This event and PrimkeGridRowDeleted use the same delegate as the change events. A
        ''' handler attached to them reads the row from e.Row just as it does there.
        ''' </summary>
        Public Event PrimkeGridRowDeleting As PrimkeGridRowChangeEventHandler

        Public Event PrimkeGridRowDeleted As PrimkeGridRowChangeEventHandler
    End Class

    Partial Public Class PrimkeGridRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Holds this row's table already cast to PrimkeGridDataTable, so code in the row class can
        ''' reach the table's column fields without casting Me.Table each time.
        ''' </summary>
        Private tablePrimkeGrid As PrimkeGridDataTable

        ''' <summary>
        ''' DataTable calls this through NewRowFromBuilder; code outside the DataSet cannot, because
        ''' it is Friend and takes the builder that only DataTable supplies.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The base constructor has set Me.Table from the builder by this point. The CType
            ' throws an InvalidCastException if the builder comes from a table of any other class,
            ' so a PrimkeGridRow can exist only inside a PrimkeGridDataTable.
            Me.tablePrimkeGrid = CType(Me.Table,PrimkeGridDataTable)
        End Sub
    End Class

    Partial Public Class MedjuSklDataTable


        ''' <summary>
        ''' Adds the 15 MedjuSkl columns in order, which fixes their ordinals: BrStavke is 0, EAN is
        ''' 13 and IDGlave, added last, is 14. Every column but IDGlave has a concrete type
        ''' (Integer, Long, String or Decimal), so assignments to them are converted and can throw.
        ''' IDGlave is typed Object and takes any value.
        ''' </summary>
        Private Sub InitClass()
            ' BrStavke is Integer, added first. Rows read by ordinal find it at index 0.
            Me.columnBrStavke = New Global.System.Data.DataColumn("BrStavke", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrStavke)
            Me.columnIDArtikla = New Global.System.Data.DataColumn("IDArtikla", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArtikla)
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
            ' Kolicina and NC are both Decimal, so a product computed from them stays in Decimal,
            ' with no rounding to binary: 2.5 × 4.20 gives 10.500.
            Me.columnKolicina = New Global.System.Data.DataColumn("Kolicina", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKolicina)
            Me.columnNC = New Global.System.Data.DataColumn("NC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNC)
            Me.columnMarza = New Global.System.Data.DataColumn("Marza", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarza)
            Me.columnMarzaIznos = New Global.System.Data.DataColumn("MarzaIznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarzaIznos)
            ' PDVID is Integer, while PDVStopa and PDVIznos after it are Decimal. An Integer value
            ' assigned to PDVStopa is widened to Decimal without loss.
            Me.columnPDVID = New Global.System.Data.DataColumn("PDVID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVID)
            Me.columnPDVStopa = New Global.System.Data.DataColumn("PDVStopa", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVStopa)
            Me.columnPDVIznos = New Global.System.Data.DataColumn("PDVIznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVIznos)
            Me.columnAmbalaza = New Global.System.Data.DataColumn("Ambalaza", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmbalaza)
            Me.columnMPC = New Global.System.Data.DataColumn("MPC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPC)
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            ' EAN is a String here. An EAN given as a number would be stored as its text, and a
            ' leading zero that the number lacks cannot come back.
            Me.columnEAN = New Global.System.Data.DataColumn("EAN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAN)
            ' IDGlave is the only Object-typed column of MedjuSkl. A Long assigned here stays a
            ' Long and a String stays a String, so a filter or comparison on IDGlave sees whatever
            ' type each row was given.
            Me.columnIDGlave = New Global.System.Data.DataColumn("IDGlave", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDGlave)
        End Sub

        ''' <summary>
        ''' Makes each MedjuSkl row as a MedjuSklRow, so rows taken from this table may be cast to
        ''' that class.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MedjuSklRow(builder)
        End Function

        ''' <summary>
        ''' Arrays of rows the table builds, such as those Select returns, are typed as MedjuSklRow
        ''' arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MedjuSklRow)
        End Function
    End Class

    Partial Public Class MedjuSklRow


        ''' <summary>
        ''' Caches the owning table as a MedjuSklDataTable. Like the other typed rows, it is reached
        ''' only through NewRowFromBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast throws if the row's table is not a MedjuSklDataTable, so the cached field
            ' is never a table of another class.
            Me.tableMedjuSkl = CType(Me.Table,MedjuSklDataTable)
        End Sub
    End Class

    Partial Public Class PovratniceDataTable
        Inherits Global.System.Data.TypedTableBase(Of PovratniceRow)

        ''' <summary>
        ''' The 17 column fields of Povratnice. Each is Nothing until InitClass or InitVars assigns
        ''' it, and the properties below return them directly.
        ''' </summary>
        Private columnIDGlave As Global.System.Data.DataColumn
        Private columnBrStavke As Global.System.Data.DataColumn
        Private columnIDArtikla As Global.System.Data.DataColumn
        Private columnNaziv As Global.System.Data.DataColumn
        Private columnKolicina As Global.System.Data.DataColumn
        Private columnNC As Global.System.Data.DataColumn
        Private columnFakturnaCijena As Global.System.Data.DataColumn
        Private columnRabat As Global.System.Data.DataColumn
        Private columnRabatIznos As Global.System.Data.DataColumn
        Private columnMarza As Global.System.Data.DataColumn
        Private columnMarzaIznos As Global.System.Data.DataColumn
        Private columnPDVID As Global.System.Data.DataColumn
        Private columnPDVStopa As Global.System.Data.DataColumn
        Private columnPDVIznos As Global.System.Data.DataColumn
        Private columnAmbalaza As Global.System.Data.DataColumn
        Private columnMPC As Global.System.Data.DataColumn
        Private columnEAN As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named Povratnice with all 17 columns. BeginInit and EndInit bracket
        ''' InitClass, which is the only place the columns are created.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Povratnice is the name under which the DataSet's Tables collection holds this table.
            ' A second table of that name in the same DataSet is refused.
            Me.TableName = "Povratnice"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies the settings of another table into a new Povratnice table that has none of its 17
        ''' columns. CaseSensitive, Locale and Namespace are taken only where the source differs
        ''' from its DataSet, while Prefix and MinimumCapacity always are. A source with no DataSet
        ''' raises a NullReferenceException at the first comparison.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' With a source case-insensitive like its DataSet, this table keeps its own default,
            ' so Select("Naziv = 'abc'") then also matches "ABC".
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix affects only the XML prefix that WriteXml writes. Copying an empty Prefix
            ' leaves this table's Prefix empty too.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Returns IDGlave, which here is Long, unlike the Object-typed IDGlave of MedjuSkl and
        ''' Otpis.
        ''' </summary>
        Public ReadOnly Property IDGlaveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDGlave
            End Get
        End Property

        Public ReadOnly Property BrStavkeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrStavke
            End Get
        End Property

        Public ReadOnly Property IDArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArtikla
            End Get
        End Property

        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property

        Public ReadOnly Property KolicinaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicina
            End Get
        End Property

        ''' <summary>
        ''' Returns NC, which InitClass creates as a Decimal column in Povratnice.
        ''' </summary>
        Public ReadOnly Property NCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNC
            End Get
        End Property

        Public ReadOnly Property FakturnaCijenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFakturnaCijena
            End Get
        End Property

        Public ReadOnly Property RabatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRabat
            End Get
        End Property

        Public ReadOnly Property RabatIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRabatIznos
            End Get
        End Property

        ''' <summary>
        ''' Marza and MarzaIznos are both Decimal here, as the Decimal columns in the middle of
        ''' InitClass are.
        ''' </summary>
        Public ReadOnly Property MarzaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarza
            End Get
        End Property

        Public ReadOnly Property MarzaIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarzaIznos
            End Get
        End Property

        Public ReadOnly Property PDVIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVID
            End Get
        End Property

        Public ReadOnly Property PDVStopaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVStopa
            End Get
        End Property

        Public ReadOnly Property PDVIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVIznos
            End Get
        End Property

        ''' <summary>
        ''' Ambalaza, MPC and EAN, the last three columns of Povratnice, are typed Object. Their
        ''' properties return columns that keep assigned values without conversion.
        ''' </summary>
        Public ReadOnly Property AmbalazaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmbalaza
            End Get
        End Property

        Public ReadOnly Property MPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPC
            End Get
        End Property

        ''' <summary>
        ''' Returns EAN, added last in InitClass at ordinal 16 and typed Object. A number stored in
        ''' it stays a number, and a text stays a text.
        ''' </summary>
        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property

        ''' <summary>
        ''' Binds all 17 fields to the columns of the same names in the current collection. It is
        ''' called from Clone, after the base Clone has rebuilt the clone's columns. A name the
        ''' collection lacks leaves its field Nothing instead of throwing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnIDGlave = MyBase.Columns("IDGlave")
            Me.columnBrStavke = MyBase.Columns("BrStavke")
            Me.columnIDArtikla = MyBase.Columns("IDArtikla")
            Me.columnNaziv = MyBase.Columns("Naziv")
            Me.columnKolicina = MyBase.Columns("Kolicina")
            Me.columnNC = MyBase.Columns("NC")
            Me.columnFakturnaCijena = MyBase.Columns("FakturnaCijena")
            Me.columnRabat = MyBase.Columns("Rabat")
            Me.columnRabatIznos = MyBase.Columns("RabatIznos")
            Me.columnMarza = MyBase.Columns("Marza")
            Me.columnMarzaIznos = MyBase.Columns("MarzaIznos")
            Me.columnPDVID = MyBase.Columns("PDVID")
            Me.columnPDVStopa = MyBase.Columns("PDVStopa")
            Me.columnPDVIznos = MyBase.Columns("PDVIznos")
            Me.columnAmbalaza = MyBase.Columns("Ambalaza")
            Me.columnMPC = MyBase.Columns("MPC")
            Me.columnEAN = MyBase.Columns("EAN")
        End Sub

        ''' <summary>
        ''' Adds the 17 Povratnice columns and fixes their ordinals: IDGlave 0, Naziv 3, PDVID 11,
        ''' EAN 16. Fourteen of them have concrete types: IDGlave and IDArtikla Long, BrStavke and
        ''' PDVID Integer, Naziv String, and nine Decimal columns from Kolicina to PDVIznos. The
        ''' last three are Object.
        ''' </summary>
        Private Sub InitClass()
            ' IDGlave comes first and is Long, so rows read by index find it at 0.
            Me.columnIDGlave = New Global.System.Data.DataColumn("IDGlave", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDGlave)
            Me.columnBrStavke = New Global.System.Data.DataColumn("BrStavke", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrStavke)
            Me.columnIDArtikla = New Global.System.Data.DataColumn("IDArtikla", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArtikla)
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
            ' Kolicina through PDVIznos, apart from PDVID, are Decimal. Assigning the text "abc"
            ' to any of them throws an ArgumentException, while assigning an Integer 3 stores the
            ' Decimal 3.
            Me.columnKolicina = New Global.System.Data.DataColumn("Kolicina", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKolicina)
            Me.columnNC = New Global.System.Data.DataColumn("NC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNC)
            Me.columnFakturnaCijena = New Global.System.Data.DataColumn("FakturnaCijena", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFakturnaCijena)
            Me.columnRabat = New Global.System.Data.DataColumn("Rabat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRabat)
            Me.columnRabatIznos = New Global.System.Data.DataColumn("RabatIznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRabatIznos)
            Me.columnMarza = New Global.System.Data.DataColumn("Marza", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarza)
            Me.columnMarzaIznos = New Global.System.Data.DataColumn("MarzaIznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarzaIznos)
            Me.columnPDVID = New Global.System.Data.DataColumn("PDVID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVID)
            Me.columnPDVStopa = New Global.System.Data.DataColumn("PDVStopa", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVStopa)
            Me.columnPDVIznos = New Global.System.Data.DataColumn("PDVIznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVIznos)
            ' Ambalaza at ordinal 14 is Object. A grid column generated from it has ValueType
            ' Object, the kind of cell MonoKontrole keeps as text while it is being edited.
            Me.columnAmbalaza = New Global.System.Data.DataColumn("Ambalaza", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmbalaza)
            Me.columnMPC = New Global.System.Data.DataColumn("MPC", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPC)
            ' EAN is Object here, although it is a String in MedjuSkl and Inventura, so code that
            ' reads it should convert with ToString rather than cast.
            Me.columnEAN = New Global.System.Data.DataColumn("EAN", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAN)
        End Sub

        ''' <summary>
        ''' Returns a schema copy of Povratnice without rows. InitVars binds the clone's fields to
        ''' the clone's rebuilt columns, not to those of this table.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PovratniceDataTable = CType(MyBase.Clone,PovratniceDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' The base Clone and Copy call this, and because it runs the public constructor, the
        ''' instance has its 17 columns before the base class copies anything in.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PovratniceDataTable()
        End Function

        ''' <summary>
        ''' Every Povratnice row is made here as a PovratniceRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PovratniceRow(builder)
        End Function

        ''' <summary>
        ''' Lets DataTable build arrays of PovratniceRow when it returns several rows at once.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PovratniceRow)
        End Function
    End Class

    Partial Public Class OtpisDataTable
        Inherits Global.System.Data.TypedTableBase(Of OtpisRow)

        ''' <summary>
        ''' The 14 column fields of Otpis, declared in the same order InitClass adds the columns,
        ''' starting with Ambalaza, EAN and MPC.
        ''' </summary>
        Private columnAmbalaza As Global.System.Data.DataColumn
        Private columnEAN As Global.System.Data.DataColumn
        Private columnMPC As Global.System.Data.DataColumn
        Private columnIDGlave As Global.System.Data.DataColumn
        Private columnBrStavke As Global.System.Data.DataColumn
        Private columnIDArtikla As Global.System.Data.DataColumn
        Private columnNaziv As Global.System.Data.DataColumn
        Private columnKolicina As Global.System.Data.DataColumn
        Private columnNC As Global.System.Data.DataColumn
        Private columnMarza As Global.System.Data.DataColumn
        Private columnMarzaIznos As Global.System.Data.DataColumn
        Private columnPDVID As Global.System.Data.DataColumn
        Private columnPDVStopa As Global.System.Data.DataColumn
        Private columnPDVIznos As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named Otpis. InitClass, run between BeginInit and EndInit, gives it 14
        ''' columns, all typed Object.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Otpis is the table's name in the DataSet. DataSet InitClass adds this table sixth,
            ' at index 4 of the Tables collection.
            Me.TableName = "Otpis"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies the table-level settings of another table into a new Otpis table without any
        ''' columns. Only CaseSensitive, Locale and Namespace values that differ from the source's
        ''' DataSet are copied. Reading the source's DataSet throws a NullReferenceException when
        ''' the source has none.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                ' Locale here is what comparisons and formatting in this table use: Select, sort
                ' and Compute on string values follow its culture's rules.
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Returns Ambalaza, which InitClass adds first, at ordinal 0, so index 0 of an Otpis row
        ''' is Ambalaza and not IDGlave as in Povratnice.
        ''' </summary>
        Public ReadOnly Property AmbalazaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmbalaza
            End Get
        End Property

        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property

        Public ReadOnly Property MPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPC
            End Get
        End Property

        ''' <summary>
        ''' Returns IDGlave, which in Otpis sits at ordinal 3 and, like every column here, is typed
        ''' Object.
        ''' </summary>
        Public ReadOnly Property IDGlaveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDGlave
            End Get
        End Property

        Public ReadOnly Property BrStavkeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrStavke
            End Get
        End Property

        Public ReadOnly Property IDArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArtikla
            End Get
        End Property

        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property

        ''' <summary>
        ''' Returns Kolicina, which in Otpis accepts any value. A quantity stored as the string
        ''' "2,5" stays a string until code converts it.
        ''' </summary>
        Public ReadOnly Property KolicinaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicina
            End Get
        End Property

        Public ReadOnly Property NCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNC
            End Get
        End Property

        Public ReadOnly Property MarzaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarza
            End Get
        End Property

        Public ReadOnly Property MarzaIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarzaIznos
            End Get
        End Property

        Public ReadOnly Property PDVIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVID
            End Get
        End Property

        Public ReadOnly Property PDVStopaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVStopa
            End Get
        End Property

        Public ReadOnly Property PDVIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVIznos
            End Get
        End Property

        ''' <summary>
        ''' Binds the 14 fields by name after a Clone. Because the lookup uses names, a column order
        ''' that differs from other tables does not matter here.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAmbalaza = MyBase.Columns("Ambalaza")
            Me.columnEAN = MyBase.Columns("EAN")
            Me.columnMPC = MyBase.Columns("MPC")
            Me.columnIDGlave = MyBase.Columns("IDGlave")
            Me.columnBrStavke = MyBase.Columns("BrStavke")
            Me.columnIDArtikla = MyBase.Columns("IDArtikla")
            Me.columnNaziv = MyBase.Columns("Naziv")
            Me.columnKolicina = MyBase.Columns("Kolicina")
            Me.columnNC = MyBase.Columns("NC")
            Me.columnMarza = MyBase.Columns("Marza")
            Me.columnMarzaIznos = MyBase.Columns("MarzaIznos")
            Me.columnPDVID = MyBase.Columns("PDVID")
            Me.columnPDVStopa = MyBase.Columns("PDVStopa")
            Me.columnPDVIznos = MyBase.Columns("PDVIznos")
        End Sub

        ''' <summary>
        ''' Adds the 14 Otpis columns, every one typed Object, so no assignment is converted or
        ''' refused for its type. Their order fixes the ordinals: Ambalaza 0, EAN 1, MPC 2, IDGlave
        ''' 3, BrStavke 4, and PDVIznos 13 last. A grid generated from this table gets ValueType
        ''' Object in every column.
        ''' </summary>
        Private Sub InitClass()
            ' Ambalaza is ordinal 0. Code that copies an Otpis row into a Povratnice row by
            ' ordinal would put it into IDGlave, so copying must go by name.
            Me.columnAmbalaza = New Global.System.Data.DataColumn("Ambalaza", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmbalaza)
            Me.columnEAN = New Global.System.Data.DataColumn("EAN", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAN)
            Me.columnMPC = New Global.System.Data.DataColumn("MPC", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPC)
            ' IDGlave at ordinal 3 is Object. A Long written by one caller and an Integer written
            ' by another are stored as given, and Object.Equals tells them apart: a Long 5 does
            ' not equal an Integer 5.
            Me.columnIDGlave = New Global.System.Data.DataColumn("IDGlave", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDGlave)
            Me.columnBrStavke = New Global.System.Data.DataColumn("BrStavke", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrStavke)
            Me.columnIDArtikla = New Global.System.Data.DataColumn("IDArtikla", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArtikla)
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
            ' Kolicina is Object. Adding two quantities read from it needs conversion first, since
            ' the values come back as Object.
            Me.columnKolicina = New Global.System.Data.DataColumn("Kolicina", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKolicina)
            Me.columnNC = New Global.System.Data.DataColumn("NC", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNC)
            Me.columnMarza = New Global.System.Data.DataColumn("Marza", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarza)
            Me.columnMarzaIznos = New Global.System.Data.DataColumn("MarzaIznos", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarzaIznos)
            Me.columnPDVID = New Global.System.Data.DataColumn("PDVID", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVID)
            Me.columnPDVStopa = New Global.System.Data.DataColumn("PDVStopa", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVStopa)
            ' PDVIznos is the last column, at ordinal 13, and like the rest accepts any value or
            ' DBNull.
            Me.columnPDVIznos = New Global.System.Data.DataColumn("PDVIznos", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVIznos)
        End Sub

        ''' <summary>
        ''' Gives an empty Otpis copy whose 14 fields point at its own rebuilt columns, because
        ''' InitVars runs on the clone before it is returned.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As OtpisDataTable = CType(MyBase.Clone,OtpisDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new OtpisDataTable, with columns already built by its constructor, for the
        ''' base Clone and Copy to fill.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New OtpisDataTable()
        End Function

        ''' <summary>
        ''' Makes each row as an OtpisRow, so a row of this table can be cast to OtpisRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New OtpisRow(builder)
        End Function

        ''' <summary>
        ''' The row type for arrays of Otpis rows that DataTable creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(OtpisRow)
        End Function
    End Class

    Partial Public Class OtpisRow


        ''' <summary>
        ''' Keeps the owning table cast to OtpisDataTable, so the row's code reaches the Otpis
        ''' column fields directly.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast throws an InvalidCastException if the builder's table is not an
            ' OtpisDataTable.
            Me.tableOtpis = CType(Me.Table,OtpisDataTable)
        End Sub
    End Class

    Partial Public Class InventuraDataTable
        Inherits Global.System.Data.TypedTableBase(Of InventuraRow)

        ''' <summary>
        ''' The 13 column fields of Inventura, all with concrete types in InitClass: Integer,
        ''' String, Long and Decimal.
        ''' </summary>
        Private columnBrStavke As Global.System.Data.DataColumn
        Private columnEAN As Global.System.Data.DataColumn
        Private columnNaziv As Global.System.Data.DataColumn
        Private columnIDArtikla As Global.System.Data.DataColumn
        Private columnKolicinaPrije As Global.System.Data.DataColumn
        Private columnKolicinaPoslije As Global.System.Data.DataColumn
        Private columnPDVStopa As Global.System.Data.DataColumn
        Private columnPDVIznos As Global.System.Data.DataColumn
        Private columnAmbalaza As Global.System.Data.DataColumn
        Private columnMPC As Global.System.Data.DataColumn
        Private columnIznos As Global.System.Data.DataColumn
        Private columnNC As Global.System.Data.DataColumn
        Private columnMarzaIznos As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named Inventura with its 13 columns created by InitClass between
        ''' BeginInit and EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "Inventura"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies the settings of another table into a new, column-less Inventura table.
        ''' CaseSensitive, Locale and Namespace are taken only where they differ from the source's
        ''' DataSet, and a source without a DataSet throws a NullReferenceException at the first
        ''' comparison.
        ''' </summary>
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
            ' Prefix is copied even when it is empty, replacing whatever this table had.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        Public ReadOnly Property BrStavkeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrStavke
            End Get
        End Property

        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property

        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property

        Public ReadOnly Property IDArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArtikla
            End Get
        End Property

        ''' <summary>
        ''' Returns KolicinaPrije, which is Decimal like KolicinaPoslije, so the difference between
        ''' the two stays exact: 10.25 − 12.5 gives −2.25.
        ''' </summary>
        Public ReadOnly Property KolicinaPrijeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicinaPrije
            End Get
        End Property

        ''' <summary>
        ''' Returns KolicinaPoslije, the Decimal column added right after KolicinaPrije, at ordinal
        ''' 5.
        ''' </summary>
        Public ReadOnly Property KolicinaPoslijeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicinaPoslije
            End Get
        End Property

        Public ReadOnly Property PDVStopaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVStopa
            End Get
        End Property

        Public ReadOnly Property PDVIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVIznos
            End Get
        End Property

        Public ReadOnly Property AmbalazaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmbalaza
            End Get
        End Property

        Public ReadOnly Property MPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPC
            End Get
        End Property

        ''' <summary>
        ''' Returns Iznos, a Decimal column at ordinal 10 of Inventura.
        ''' </summary>
        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property

        Public ReadOnly Property NCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNC
            End Get
        End Property

        Public ReadOnly Property MarzaIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarzaIznos
            End Get
        End Property

        ''' <summary>
        ''' Binds the 13 fields by column name after a Clone. Any name missing from the clone's
        ''' collection leaves that field and property Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnBrStavke = MyBase.Columns("BrStavke")
            Me.columnEAN = MyBase.Columns("EAN")
            Me.columnNaziv = MyBase.Columns("Naziv")
            Me.columnIDArtikla = MyBase.Columns("IDArtikla")
            Me.columnKolicinaPrije = MyBase.Columns("KolicinaPrije")
            Me.columnKolicinaPoslije = MyBase.Columns("KolicinaPoslije")
            Me.columnPDVStopa = MyBase.Columns("PDVStopa")
            Me.columnPDVIznos = MyBase.Columns("PDVIznos")
            Me.columnAmbalaza = MyBase.Columns("Ambalaza")
            Me.columnMPC = MyBase.Columns("MPC")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnNC = MyBase.Columns("NC")
            Me.columnMarzaIznos = MyBase.Columns("MarzaIznos")
        End Sub

        ''' <summary>
        ''' Adds the 13 Inventura columns in order: BrStavke 0, EAN 1, Naziv 2, IDArtikla 3,
        ''' KolicinaPrije 4, KolicinaPoslije 5, then seven Decimal columns ending with MarzaIznos at
        ''' 12. Every column here has a concrete type, so each assignment is converted to that type
        ''' or refused with an exception.
        ''' </summary>
        Private Sub InitClass()
            Me.columnBrStavke = New Global.System.Data.DataColumn("BrStavke", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrStavke)
            ' EAN is a String here, at ordinal 1, so a value such as "0012345" keeps its leading
            ' zeros.
            Me.columnEAN = New Global.System.Data.DataColumn("EAN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAN)
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
            ' IDArtikla is Long. An Integer assigned to it widens without loss, while a String
            ' that does not parse as a number makes the assignment throw.
            Me.columnIDArtikla = New Global.System.Data.DataColumn("IDArtikla", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArtikla)
            ' The two quantities are both Decimal. A value assigned with more than 28 significant
            ' digits cannot be represented, and the conversion rounds or throws, depending on the
            ' source type.
            Me.columnKolicinaPrije = New Global.System.Data.DataColumn("KolicinaPrije", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKolicinaPrije)
            Me.columnKolicinaPoslije = New Global.System.Data.DataColumn("KolicinaPoslije", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKolicinaPoslije)
            Me.columnPDVStopa = New Global.System.Data.DataColumn("PDVStopa", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVStopa)
            Me.columnPDVIznos = New Global.System.Data.DataColumn("PDVIznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVIznos)
            ' Ambalaza and MPC are Decimal in Inventura, whereas Povratnice and Otpis type them
            ' Object. Code that copies values from those tables into this one gets them converted
            ' here.
            Me.columnAmbalaza = New Global.System.Data.DataColumn("Ambalaza", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmbalaza)
            Me.columnMPC = New Global.System.Data.DataColumn("MPC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPC)
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            Me.columnNC = New Global.System.Data.DataColumn("NC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNC)
            ' MarzaIznos is last at ordinal 12. It is Decimal, as are all seven columns from
            ' PDVStopa on.
            Me.columnMarzaIznos = New Global.System.Data.DataColumn("MarzaIznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarzaIznos)
        End Sub

        ''' <summary>
        ''' Returns an empty copy of Inventura whose fields InitVars has rebound to the copy's own
        ''' columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As InventuraDataTable = CType(MyBase.Clone,InventuraDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a fresh InventuraDataTable, already holding its 13 columns, for the base Clone
        ''' and Copy.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New InventuraDataTable()
        End Function

        ''' <summary>
        ''' Makes every Inventura row an InventuraRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New InventuraRow(builder)
        End Function

        ''' <summary>
        ''' Arrays of rows built by the table are InventuraRow arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(InventuraRow)
        End Function
    End Class

    Partial Public Class DTSkladisnaKarticaDataTable
        Inherits Global.System.Data.TypedTableBase(Of DTSkladisnaKarticaRow)

        ''' <summary>
        ''' The 11 column fields of DTSkladisnaKartica, with both a Date column Datum and a String
        ''' column Datum1.
        ''' </summary>
        Private columnBroj As Global.System.Data.DataColumn
        Private columnDokument As Global.System.Data.DataColumn
        Private columnDatum As Global.System.Data.DataColumn
        Private columnUlaz As Global.System.Data.DataColumn
        Private columnIzlaz As Global.System.Data.DataColumn
        Private columnMPC As Global.System.Data.DataColumn
        Private columnSaldo As Global.System.Data.DataColumn
        Private columnNC As Global.System.Data.DataColumn
        Private columnIdent As Global.System.Data.DataColumn
        Private columnDatum1 As Global.System.Data.DataColumn
        Private columnNV As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named DTSkladisnaKartica with its 11 columns from InitClass.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "DTSkladisnaKartica"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new DTSkladisnaKartica table without columns.
        ''' Only CaseSensitive, Locale and Namespace values that differ from the source's DataSet
        ''' are carried over, and a source outside any DataSet throws a NullReferenceException.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                ' A Locale copied here also decides how the String column Datum1 compares in
                ' Select and sort.
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Returns Broj, an Integer column at ordinal 0.
        ''' </summary>
        Public ReadOnly Property BrojColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBroj
            End Get
        End Property

        Public ReadOnly Property DokumentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDokument
            End Get
        End Property

        ''' <summary>
        ''' Returns Datum, typed Date. Its DateTimeMode is not set in InitClass, so it keeps the
        ''' default UnspecifiedLocal.
        ''' </summary>
        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property

        ''' <summary>
        ''' Returns Ulaz, a Decimal column, as are Izlaz, MPC, Saldo, NC and NV.
        ''' </summary>
        Public ReadOnly Property UlazColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUlaz
            End Get
        End Property

        Public ReadOnly Property IzlazColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzlaz
            End Get
        End Property

        Public ReadOnly Property MPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPC
            End Get
        End Property

        ''' <summary>
        ''' Returns Saldo, a Decimal column. Nothing in this class computes it: a value stands in it
        ''' only when some code assigns it.
        ''' </summary>
        Public ReadOnly Property SaldoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaldo
            End Get
        End Property

        Public ReadOnly Property NCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNC
            End Get
        End Property

        ''' <summary>
        ''' Returns Ident, typed Integer and added at ordinal 8.
        ''' </summary>
        Public ReadOnly Property IdentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdent
            End Get
        End Property

        ''' <summary>
        ''' Returns Datum1, which InitClass types String, not Date. A date stored in it is kept as
        ''' text and sorts as text, so "10.1." sorts before "9.1.".
        ''' </summary>
        Public ReadOnly Property Datum1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum1
            End Get
        End Property

        ''' <summary>
        ''' Returns NV, the last column at ordinal 10, typed Decimal.
        ''' </summary>
        Public ReadOnly Property NVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNV
            End Get
        End Property

        ''' <summary>
        ''' Binds the 11 fields by name after a Clone. Datum and Datum1 are looked up as separate
        ''' names, and each finds only its own column.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnBroj = MyBase.Columns("Broj")
            Me.columnDokument = MyBase.Columns("Dokument")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnUlaz = MyBase.Columns("Ulaz")
            Me.columnIzlaz = MyBase.Columns("Izlaz")
            Me.columnMPC = MyBase.Columns("MPC")
            Me.columnSaldo = MyBase.Columns("Saldo")
            Me.columnNC = MyBase.Columns("NC")
            Me.columnIdent = MyBase.Columns("Ident")
            Me.columnDatum1 = MyBase.Columns("Datum1")
            Me.columnNV = MyBase.Columns("NV")
        End Sub

        ''' <summary>
        ''' Adds the 11 columns in this order: Broj, Dokument, Datum, Ulaz, Izlaz, MPC, Saldo, NC,
        ''' Ident, Datum1, NV. Six are Decimal, two are Integer, one is Date and two are String. The
        ''' order fixes each ordinal, from Broj at 0 to NV at 10.
        ''' </summary>
        Private Sub InitClass()
            Me.columnBroj = New Global.System.Data.DataColumn("Broj", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBroj)
            Me.columnDokument = New Global.System.Data.DataColumn("Dokument", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDokument)
            ' Datum converts what is assigned to DateTime. A string that does not parse as a date
            ' makes the assignment throw.
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
            ' Ulaz and Izlaz are both Decimal, so a running figure computed as a previous value
            ' plus Ulaz minus Izlaz stays exact: 10 + 2.5 − 0.75 gives 11.75.
            Me.columnUlaz = New Global.System.Data.DataColumn("Ulaz", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUlaz)
            Me.columnIzlaz = New Global.System.Data.DataColumn("Izlaz", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzlaz)
            Me.columnMPC = New Global.System.Data.DataColumn("MPC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPC)
            Me.columnSaldo = New Global.System.Data.DataColumn("Saldo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSaldo)
            Me.columnNC = New Global.System.Data.DataColumn("NC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNC)
            Me.columnIdent = New Global.System.Data.DataColumn("Ident", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdent)
            ' Datum1 is String at ordinal 9. No conversion takes place, so whatever text a caller
            ' writes is what the column holds.
            Me.columnDatum1 = New Global.System.Data.DataColumn("Datum1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum1)
            Me.columnNV = New Global.System.Data.DataColumn("NV", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNV)
        End Sub

        ''' <summary>
        ''' Returns an empty DTSkladisnaKartica copy with its fields rebound by InitVars to its own
        ''' columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DTSkladisnaKarticaDataTable = CType(MyBase.Clone,DTSkladisnaKarticaDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Gives the base Clone and Copy a new DTSkladisnaKarticaDataTable that already has its 11
        ''' columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DTSkladisnaKarticaDataTable()
        End Function

        ''' <summary>
        ''' Every row of this table is made as a DTSkladisnaKarticaRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DTSkladisnaKarticaRow(builder)
        End Function

        ''' <summary>
        ''' DataTable's row arrays for this table hold DTSkladisnaKarticaRow elements.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DTSkladisnaKarticaRow)
        End Function
    End Class

    Partial Public Class FinPregledRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The owning table, held already cast, so code in FinPregledRow reaches it without casting
        ''' Me.Table.
        ''' </summary>
        Private tableFinPregled As FinPregledDataTable

        ''' <summary>
        ''' Called only by DataTable through the table's NewRowFromBuilder. The base constructor
        ''' sets Me.Table before the cast below runs.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws an InvalidCastException if the row's table is not a FinPregledDataTable.
            Me.tableFinPregled = CType(Me.Table,FinPregledDataTable)
        End Sub
    End Class

    Partial Public Class NormativiRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Holds the NormativiDataTable this row belongs to, set once in the constructor.
        ''' </summary>
        Private tableNormativi As NormativiDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast ties every NormativiRow to a NormativiDataTable; a builder from any other
            ' table class makes it throw.
            Me.tableNormativi = CType(Me.Table,NormativiDataTable)
        End Sub
    End Class

    Partial Public Class ProizvodnjaSRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The ProizvodnjaS table of this row, stored typed so the row's code needs no cast.
        ''' </summary>
        Private tableProizvodnjaS As ProizvodnjaSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Like the other typed rows, this fails with an InvalidCastException if the row
            ' belongs to a table of another class.
            Me.tableProizvodnjaS = CType(Me.Table,ProizvodnjaSDataTable)
        End Sub
    End Class

    Partial Public Class PristigliPodaciDataTable


        ''' <summary>
        ''' Copies another table's settings into a new PristigliPodaci table, without columns and
        ''' without setting any column field. CaseSensitive, Locale and Namespace are copied only
        ''' where the source differs from its DataSet, and Prefix and MinimumCapacity always are. A
        ''' source with no DataSet throws a NullReferenceException.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Two locales with the same name count as the same here, even if they are different
            ' CultureInfo instances.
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
        ''' Returns Naziv, which in PristigliPodaci is typed Object, unlike the String Naziv of most
        ''' other tables.
        ''' </summary>
        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property

        Public ReadOnly Property BrojColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBroj
            End Get
        End Property

        ''' <summary>
        ''' Returns Datum, typed Object here, so a date stored as text stays text and a DateTime
        ''' stays a DateTime.
        ''' </summary>
        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property

        ''' <summary>
        ''' Returns ID, added at ordinal 3 and typed Object.
        ''' </summary>
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        ''' <summary>
        ''' Returns VrijediOd, which InitClass adds as Object at ordinal 5.
        ''' </summary>
        Public ReadOnly Property VrijediOdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVrijediOd
            End Get
        End Property

        ''' <summary>
        ''' Binds eight fields by name after a Clone, including NazivDatoteke, VrstaSkladista and
        ''' VrijediDo, which are looked up like the others.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnNaziv = MyBase.Columns("Naziv")
            Me.columnBroj = MyBase.Columns("Broj")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnID = MyBase.Columns("ID")
            Me.columnNazivDatoteke = MyBase.Columns("NazivDatoteke")
            Me.columnVrijediOd = MyBase.Columns("VrijediOd")
            Me.columnVrstaSkladista = MyBase.Columns("VrstaSkladista")
            Me.columnVrijediDo = MyBase.Columns("VrijediDo")
        End Sub

        ''' <summary>
        ''' Adds eight columns, all typed Object, in this order: Naziv, Broj, Datum, ID,
        ''' NazivDatoteke, VrijediOd, VrstaSkladista, VrijediDo. No value is converted on
        ''' assignment, so each row keeps whatever types its writer used. A grid generated from this
        ''' table has ValueType Object in every column.
        ''' </summary>
        Private Sub InitClass()
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
            Me.columnBroj = New Global.System.Data.DataColumn("Broj", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBroj)
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
            ' ID sits at ordinal 3, not 0, so a row read by index gives Naziv first.
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnNazivDatoteke = New Global.System.Data.DataColumn("NazivDatoteke", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazivDatoteke)
            Me.columnVrijediOd = New Global.System.Data.DataColumn("VrijediOd", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVrijediOd)
            Me.columnVrstaSkladista = New Global.System.Data.DataColumn("VrstaSkladista", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVrstaSkladista)
            ' VrijediDo is the last column, at ordinal 7.
            Me.columnVrijediDo = New Global.System.Data.DataColumn("VrijediDo", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVrijediDo)
        End Sub

        ''' <summary>
        ''' Returns an empty PristigliPodaci copy whose eight fields InitVars has bound to the
        ''' copy's columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PristigliPodaciDataTable = CType(MyBase.Clone,PristigliPodaciDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Makes the instance that the base Clone and Copy fill. Its constructor builds the eight
        ''' Object columns first.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PristigliPodaciDataTable()
        End Function

        ''' <summary>
        ''' Each PristigliPodaci row is created as a PristigliPodaciRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PristigliPodaciRow(builder)
        End Function

        ''' <summary>
        ''' Arrays of rows for this table are PristigliPodaciRow arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PristigliPodaciRow)
        End Function
    End Class

    Partial Public Class PristigliPodaciRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The owning PristigliPodaciDataTable, stored when the row is made.
        ''' </summary>
        Private tablePristigliPodaci As PristigliPodaciDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails with an InvalidCastException for a builder belonging to a table of
            ' any other class.
            Me.tablePristigliPodaci = CType(Me.Table,PristigliPodaciDataTable)
        End Sub
    End Class

    Partial Public Class ArtBezKalkDataTable
        Inherits Global.System.Data.TypedTableBase(Of ArtBezKalkRow)


        ''' <summary>
        ''' Builds a table named ArtBezKalk. Its InitClass adds no columns, so the new table has
        ''' none until something adds them; a DataAdapter.Fill with its default
        ''' MissingSchemaAction.Add, for instance, would create them from the result's fields.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "ArtBezKalk"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies the table-level settings of another table into a new ArtBezKalk table. As in
        ''' every such constructor, values equal to the source DataSet's are skipped, and a source
        ''' with no DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Has no column fields to bind, so a clone of ArtBezKalk gets the base Clone's copy of the
        ''' columns and nothing else.
        ''' </summary>
        Friend Sub InitVars()
        End Sub

        ''' <summary>
        ''' Adds no columns. The table's schema is whatever the columns added to it after
        ''' construction make it.
        ''' </summary>
        Private Sub InitClass()
        End Sub

        ''' <summary>
        ''' Returns a copy of whatever columns this table has at the time of the call, since the
        ''' base Clone copies the current schema.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ArtBezKalkDataTable = CType(MyBase.Clone,ArtBezKalkDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new ArtBezKalkDataTable, which starts with no columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ArtBezKalkDataTable()
        End Function

        ''' <summary>
        ''' Rows of this table are ArtBezKalkRow objects, however many columns the table has gained.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ArtBezKalkRow(builder)
        End Function

        ''' <summary>
        ''' The row type DataTable uses when it builds arrays of ArtBezKalk rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ArtBezKalkRow)
        End Function
    End Class

    Partial Public Class ArtBezKalkRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The owning table, held already cast to ArtBezKalkDataTable.
        ''' </summary>
        Private tableArtBezKalk As ArtBezKalkDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws if the row is built for a table that is not an ArtBezKalkDataTable.
            Me.tableArtBezKalk = CType(Me.Table,ArtBezKalkDataTable)
        End Sub
    End Class

    Partial Public Class KalkPoDobavDataTable
        Inherits Global.System.Data.TypedTableBase(Of KalkPoDobavRow)

        ''' <summary>
        ''' The only column field of KalkPoDobav, set by InitClass or InitVars.
        ''' </summary>
        Private columnNazivTvrtke As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named KalkPoDobav with one column, NazivTvrtke.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "KalkPoDobav"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies the settings of another table into a new KalkPoDobav table that gets no column
        ''' and leaves NazivTvrtkeColumn Nothing. A source with no DataSet throws a
        ''' NullReferenceException at the first check.
        ''' </summary>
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

        ''' <summary>
        ''' Returns NazivTvrtke, the table's single column, typed Object.
        ''' </summary>
        Public ReadOnly Property NazivTvrtkeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazivTvrtke
            End Get
        End Property

        ''' <summary>
        ''' Looks up NazivTvrtke by name. After a Clone, the field points at the clone's column.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnNazivTvrtke = MyBase.Columns("NazivTvrtke")
        End Sub

        ''' <summary>
        ''' Adds NazivTvrtke as an Object column at ordinal 0. Any value, including a number, is
        ''' stored as given.
        ''' </summary>
        Private Sub InitClass()
            Me.columnNazivTvrtke = New Global.System.Data.DataColumn("NazivTvrtke", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazivTvrtke)
        End Sub

        ''' <summary>
        ''' Returns a column-only copy of KalkPoDobav with NazivTvrtkeColumn bound to the copy's own
        ''' column.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As KalkPoDobavDataTable = CType(MyBase.Clone,KalkPoDobavDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new KalkPoDobavDataTable, already holding its one column.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New KalkPoDobavDataTable()
        End Function

        ''' <summary>
        ''' Each KalkPoDobav row is made as a KalkPoDobavRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New KalkPoDobavRow(builder)
        End Function

        ''' <summary>
        ''' Rows in arrays built by the table are KalkPoDobavRow objects.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(KalkPoDobavRow)
        End Function
    End Class

    Partial Public Class KalkPoDobavRow


        ''' <summary>
        ''' Keeps the row's table as a KalkPoDobavDataTable for the row's own code.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The CType throws an InvalidCastException if the table is of another class.
            Me.tableKalkPoDobav = CType(Me.Table,KalkPoDobavDataTable)
        End Sub
    End Class

    Partial Public Class InventuraSKasaDataTable
        Inherits Global.System.Data.TypedTableBase(Of InventuraSKasaRow)

        ''' <summary>
        ''' The nine column fields of InventuraSKasa, each with a concrete type in InitClass.
        ''' </summary>
        Private columnMT As Global.System.Data.DataColumn
        Private columnKasa As Global.System.Data.DataColumn
        Private columnRB As Global.System.Data.DataColumn
        Private columnIDArtikla As Global.System.Data.DataColumn
        Private columnNaziv As Global.System.Data.DataColumn
        Private columnKolicina As Global.System.Data.DataColumn
        Private columnMPC As Global.System.Data.DataColumn
        Private columnKalkulacijaOK As Global.System.Data.DataColumn
        Private columnEAN As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named InventuraSKasa with its nine columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "InventuraSKasa"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new InventuraSKasa table with no columns.
        ''' CaseSensitive, Locale and Namespace are copied only where the source differs from its
        ''' DataSet, and a source without one throws a NullReferenceException.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' The copied Locale decides string comparisons on Naziv and EAN in this table's Select
            ' and sort.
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
        ''' Returns the MT column, typed Integer at ordinal 0.
        ''' </summary>
        Public ReadOnly Property MTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMT
            End Get
        End Property

        ''' <summary>
        ''' Returns Kasa, an Integer column at ordinal 1.
        ''' </summary>
        Public ReadOnly Property KasaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKasa
            End Get
        End Property

        ''' <summary>
        ''' Returns RB, typed Integer at ordinal 2.
        ''' </summary>
        Public ReadOnly Property RBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRB
            End Get
        End Property

        Public ReadOnly Property IDArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArtikla
            End Get
        End Property

        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property

        ''' <summary>
        ''' Returns Kolicina, a Decimal column.
        ''' </summary>
        Public ReadOnly Property KolicinaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicina
            End Get
        End Property

        Public ReadOnly Property MPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPC
            End Get
        End Property

        ''' <summary>
        ''' Returns KalkulacijaOK, the Boolean column of this table. A new row holds DBNull there
        ''' until a value is set.
        ''' </summary>
        Public ReadOnly Property KalkulacijaOKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKalkulacijaOK
            End Get
        End Property

        ''' <summary>
        ''' Returns EAN, a String column added last, at ordinal 8.
        ''' </summary>
        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property

        ''' <summary>
        ''' Binds the nine fields by name after a Clone, so the properties point at the clone's
        ''' columns.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMT = MyBase.Columns("MT")
            Me.columnKasa = MyBase.Columns("Kasa")
            Me.columnRB = MyBase.Columns("RB")
            Me.columnIDArtikla = MyBase.Columns("IDArtikla")
            Me.columnNaziv = MyBase.Columns("Naziv")
            Me.columnKolicina = MyBase.Columns("Kolicina")
            Me.columnMPC = MyBase.Columns("MPC")
            Me.columnKalkulacijaOK = MyBase.Columns("KalkulacijaOK")
            Me.columnEAN = MyBase.Columns("EAN")
        End Sub

        ''' <summary>
        ''' Adds the nine columns in order: three Integer columns (MT, Kasa, RB), then IDArtikla as
        ''' Long, Naziv as String, Kolicina and MPC as Decimal, KalkulacijaOK as Boolean and EAN as
        ''' String. The order fixes the ordinals from 0 to 8.
        ''' </summary>
        Private Sub InitClass()
            Me.columnMT = New Global.System.Data.DataColumn("MT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMT)
            Me.columnKasa = New Global.System.Data.DataColumn("Kasa", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKasa)
            Me.columnRB = New Global.System.Data.DataColumn("RB", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRB)
            ' IDArtikla is Long at ordinal 3. An Integer assigned to it widens without loss.
            Me.columnIDArtikla = New Global.System.Data.DataColumn("IDArtikla", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArtikla)
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
            Me.columnKolicina = New Global.System.Data.DataColumn("Kolicina", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKolicina)
            ' MPC is Decimal here, while IspisCjenika types its MPC as String. A Decimal 12.50
            ' keeps both decimal places when stored here.
            Me.columnMPC = New Global.System.Data.DataColumn("MPC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPC)
            ' A Boolean column accepts True, False or DBNull. No default is set, so a test on it
            ' must handle DBNull.
            Me.columnKalkulacijaOK = New Global.System.Data.DataColumn("KalkulacijaOK", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKalkulacijaOK)
            Me.columnEAN = New Global.System.Data.DataColumn("EAN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAN)
        End Sub

        ''' <summary>
        ''' Returns an empty InventuraSKasa copy with its fields rebound to the copy's columns by
        ''' InitVars.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As InventuraSKasaDataTable = CType(MyBase.Clone,InventuraSKasaDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Provides the instance that the base Clone and Copy fill, with its nine columns already
        ''' built.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New InventuraSKasaDataTable()
        End Function

        ''' <summary>
        ''' Every InventuraSKasa row is an InventuraSKasaRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New InventuraSKasaRow(builder)
        End Function

        ''' <summary>
        ''' Arrays of rows the table builds are typed InventuraSKasaRow.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(InventuraSKasaRow)
        End Function
    End Class

    Partial Public Class DeklaracijeDataTable
        Inherits Global.System.Data.TypedTableBase(Of DeklaracijeRow)

        ''' <summary>
        ''' The five column fields of Deklaracije.
        ''' </summary>
        Private columnNaziv As Global.System.Data.DataColumn
        Private columnMPC As Global.System.Data.DataColumn
        Private columnEAN As Global.System.Data.DataColumn
        Private columnNapomena As Global.System.Data.DataColumn
        Private columnJMJ As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named Deklaracije with five columns, four String and one Decimal.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "Deklaracije"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies the settings of another table into a new Deklaracije table with no columns,
        ''' skipping values equal to the source DataSet's. A source with no DataSet throws a
        ''' NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns Naziv, a String column at ordinal 0.
        ''' </summary>
        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property

        ''' <summary>
        ''' Returns MPC, the only Decimal column of Deklaracije.
        ''' </summary>
        Public ReadOnly Property MPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPC
            End Get
        End Property

        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property

        ''' <summary>
        ''' Returns Napomena, a String column with no MaxLength, so text of any length is kept.
        ''' </summary>
        Public ReadOnly Property NapomenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNapomena
            End Get
        End Property

        ''' <summary>
        ''' Returns JMJ, the last column at ordinal 4, typed String.
        ''' </summary>
        Public ReadOnly Property JMJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJMJ
            End Get
        End Property

        ''' <summary>
        ''' Binds the five fields by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnNaziv = MyBase.Columns("Naziv")
            Me.columnMPC = MyBase.Columns("MPC")
            Me.columnEAN = MyBase.Columns("EAN")
            Me.columnNapomena = MyBase.Columns("Napomena")
            Me.columnJMJ = MyBase.Columns("JMJ")
        End Sub

        ''' <summary>
        ''' Adds Naziv, MPC, EAN, Napomena and JMJ in that order. Only MPC is Decimal, so only an
        ''' assignment to MPC converts and can throw for an unconvertible value.
        ''' </summary>
        Private Sub InitClass()
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
            ' MPC converts an assigned Integer 12 to the Decimal 12. The text "abc" makes the
            ' assignment throw an ArgumentException.
            Me.columnMPC = New Global.System.Data.DataColumn("MPC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPC)
            Me.columnEAN = New Global.System.Data.DataColumn("EAN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAN)
            Me.columnNapomena = New Global.System.Data.DataColumn("Napomena", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNapomena)
            Me.columnJMJ = New Global.System.Data.DataColumn("JMJ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJMJ)
        End Sub

        ''' <summary>
        ''' Returns an empty Deklaracije copy whose fields point at its own columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DeklaracijeDataTable = CType(MyBase.Clone,DeklaracijeDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new DeklaracijeDataTable with its five columns already built.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DeklaracijeDataTable()
        End Function

        ''' <summary>
        ''' Each Deklaracije row is made as a DeklaracijeRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DeklaracijeRow(builder)
        End Function

        ''' <summary>
        ''' The element type of row arrays built for Deklaracije.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DeklaracijeRow)
        End Function
    End Class

    Partial Public Class IspisCjenikaDataTable
        Inherits Global.System.Data.TypedTableBase(Of IspisCjenikaRow)

        ''' <summary>
        ''' The three column fields of IspisCjenika.
        ''' </summary>
        Private columnEAN As Global.System.Data.DataColumn
        Private columnNaziv As Global.System.Data.DataColumn
        Private columnMPC As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named IspisCjenika with three String columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "IspisCjenika"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new IspisCjenika table without its three columns.
        ''' A source with no DataSet throws a NullReferenceException at the first comparison.
        ''' </summary>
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

        ''' <summary>
        ''' Returns EAN, a String column at ordinal 0.
        ''' </summary>
        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property

        ''' <summary>
        ''' Returns Naziv, a String column at ordinal 1.
        ''' </summary>
        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property

        ''' <summary>
        ''' Returns MPC, which here is a String column. A Decimal assigned to it is stored as its
        ''' text.
        ''' </summary>
        Public ReadOnly Property MPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPC
            End Get
        End Property

        ''' <summary>
        ''' Binds EAN, Naziv and MPC by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnEAN = MyBase.Columns("EAN")
            Me.columnNaziv = MyBase.Columns("Naziv")
            Me.columnMPC = MyBase.Columns("MPC")
        End Sub

        ''' <summary>
        ''' Adds three String columns: EAN, Naziv and MPC. No value assigned is converted to a
        ''' number or refused for its type.
        ''' </summary>
        Private Sub InitClass()
            Me.columnEAN = New Global.System.Data.DataColumn("EAN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAN)
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
            ' MPC is a String, so sorting on it compares text, not amounts: "9,00" sorts after
            ' "10,00". Code that needs numeric order must convert the values first.
            Me.columnMPC = New Global.System.Data.DataColumn("MPC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPC)
        End Sub

        ''' <summary>
        ''' Returns an empty IspisCjenika copy with its three fields rebound to the copy's columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As IspisCjenikaDataTable = CType(MyBase.Clone,IspisCjenikaDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new IspisCjenikaDataTable that already has its three String columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New IspisCjenikaDataTable()
        End Function

        ''' <summary>
        ''' Each IspisCjenika row is an IspisCjenikaRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New IspisCjenikaRow(builder)
        End Function

        ''' <summary>
        ''' The row type for arrays of IspisCjenika rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(IspisCjenikaRow)
        End Function
    End Class

    Partial Public Class KalkulacijeArtiklaDataTable
        Inherits Global.System.Data.TypedTableBase(Of KalkulacijeArtiklaRow)

        ''' <summary>
        ''' The 13 column fields of KalkulacijeArtikla, one of them named Dobavljač with a č in both
        ''' the field and the column name.
        ''' </summary>
        Private columnGodina As Global.System.Data.DataColumn
        Private columnBroj As Global.System.Data.DataColumn
        Private columnDatum As Global.System.Data.DataColumn
        Private columnDobavljač As Global.System.Data.DataColumn
        Private columnVrijediOd As Global.System.Data.DataColumn
        Private columnZadnjaCijena As Global.System.Data.DataColumn
        Private columnFakturnaCijena As Global.System.Data.DataColumn
        Private columnRabat As Global.System.Data.DataColumn
        Private columnNC As Global.System.Data.DataColumn
        Private columnMarza As Global.System.Data.DataColumn
        Private columnPDV As Global.System.Data.DataColumn
        Private columnAmbalaza As Global.System.Data.DataColumn
        Private columnMPC As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named KalkulacijeArtikla with its 13 columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "KalkulacijeArtikla"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies the settings of another table into a new KalkulacijeArtikla table with no
        ''' columns. CaseSensitive, Locale and Namespace are copied only where they differ from the
        ''' source's DataSet, and a source with no DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns Godina, a Short column. Short holds values only from −32,768 to 32,767, so a
        ''' four-digit year fits.
        ''' </summary>
        Public ReadOnly Property GodinaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodina
            End Get
        End Property

        ''' <summary>
        ''' Returns Broj, an Integer column at ordinal 1.
        ''' </summary>
        Public ReadOnly Property BrojColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBroj
            End Get
        End Property

        ''' <summary>
        ''' Returns Datum, a Date column at ordinal 2.
        ''' </summary>
        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property

        ''' <summary>
        ''' Returns the Dobavljač column. The name, with its č, must match exactly in any lookup by
        ''' name: a lookup of "Dobavljac" finds no column here, though that is the column name
        ''' PregledPrimki uses.
        ''' </summary>
        Public ReadOnly Property DobavljačColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDobavljač
            End Get
        End Property

        ''' <summary>
        ''' Returns VrijediOd, a Date column here, whereas PristigliPodaci types its VrijediOd as
        ''' Object.
        ''' </summary>
        Public ReadOnly Property VrijediOdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVrijediOd
            End Get
        End Property

        Public ReadOnly Property ZadnjaCijenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZadnjaCijena
            End Get
        End Property

        Public ReadOnly Property FakturnaCijenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFakturnaCijena
            End Get
        End Property

        ''' <summary>
        ''' Returns Rabat, a Decimal column.
        ''' </summary>
        Public ReadOnly Property RabatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRabat
            End Get
        End Property

        Public ReadOnly Property NCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNC
            End Get
        End Property

        Public ReadOnly Property MarzaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarza
            End Get
        End Property

        ''' <summary>
        ''' Returns PDV, typed Decimal at ordinal 10.
        ''' </summary>
        Public ReadOnly Property PDVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDV
            End Get
        End Property

        Public ReadOnly Property AmbalazaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmbalaza
            End Get
        End Property

        ''' <summary>
        ''' Returns MPC, the last column at ordinal 12, typed Decimal.
        ''' </summary>
        Public ReadOnly Property MPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPC
            End Get
        End Property

        ''' <summary>
        ''' Binds the 13 fields by name after a Clone. The name "Dobavljač" is looked up with its č,
        ''' so a column named without it would leave the field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnGodina = MyBase.Columns("Godina")
            Me.columnBroj = MyBase.Columns("Broj")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnDobavljač = MyBase.Columns("Dobavljač")
            Me.columnVrijediOd = MyBase.Columns("VrijediOd")
            Me.columnZadnjaCijena = MyBase.Columns("ZadnjaCijena")
            Me.columnFakturnaCijena = MyBase.Columns("FakturnaCijena")
            Me.columnRabat = MyBase.Columns("Rabat")
            Me.columnNC = MyBase.Columns("NC")
            Me.columnMarza = MyBase.Columns("Marza")
            Me.columnPDV = MyBase.Columns("PDV")
            Me.columnAmbalaza = MyBase.Columns("Ambalaza")
            Me.columnMPC = MyBase.Columns("MPC")
        End Sub

        ''' <summary>
        ''' Adds 13 columns: Godina as Short, Broj as Integer, Datum as Date, Dobavljač as String,
        ''' VrijediOd as Date, then eight Decimal columns from ZadnjaCijena to MPC. The order fixes
        ''' the ordinals from 0 to 12.
        ''' </summary>
        Private Sub InitClass()
            ' Godina is Short. An assigned Integer above 32,767 cannot convert and makes the
            ' assignment throw.
            Me.columnGodina = New Global.System.Data.DataColumn("Godina", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodina)
            Me.columnBroj = New Global.System.Data.DataColumn("Broj", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBroj)
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
            Me.columnDobavljač = New Global.System.Data.DataColumn("Dobavljač", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDobavljač)
            ' VrijediOd is the second Date column. Like Datum, it converts assigned strings to
            ' DateTime and refuses text that does not parse.
            Me.columnVrijediOd = New Global.System.Data.DataColumn("VrijediOd", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVrijediOd)
            ' From ZadnjaCijena to MPC all eight columns are Decimal. A Double assigned to one of
            ' them is converted, so 0.1 arrives as the Decimal 0.1.
            Me.columnZadnjaCijena = New Global.System.Data.DataColumn("ZadnjaCijena", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZadnjaCijena)
            Me.columnFakturnaCijena = New Global.System.Data.DataColumn("FakturnaCijena", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFakturnaCijena)
            Me.columnRabat = New Global.System.Data.DataColumn("Rabat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRabat)
            Me.columnNC = New Global.System.Data.DataColumn("NC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNC)
            Me.columnMarza = New Global.System.Data.DataColumn("Marza", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarza)
            Me.columnPDV = New Global.System.Data.DataColumn("PDV", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDV)
            Me.columnAmbalaza = New Global.System.Data.DataColumn("Ambalaza", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmbalaza)
            Me.columnMPC = New Global.System.Data.DataColumn("MPC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPC)
        End Sub

        ''' <summary>
        ''' Returns an empty copy of KalkulacijeArtikla with its 13 fields rebound by InitVars.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As KalkulacijeArtiklaDataTable = CType(MyBase.Clone,KalkulacijeArtiklaDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new KalkulacijeArtiklaDataTable that already has its 13 columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New KalkulacijeArtiklaDataTable()
        End Function

        ''' <summary>
        ''' Each row of this table is made as a KalkulacijeArtiklaRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New KalkulacijeArtiklaRow(builder)
        End Function

        ''' <summary>
        ''' Arrays of rows for this table hold KalkulacijeArtiklaRow elements.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(KalkulacijeArtiklaRow)
        End Function
    End Class

    Partial Public Class ZapisnikDataTable
        Inherits Global.System.Data.TypedTableBase(Of ZapisnikRow)

        ''' <summary>
        ''' The 17 column fields of Zapisnik, including the pairs StaraMPC/NovaMPC and NC/StaraNC.
        ''' </summary>
        Private columnBrStavke As Global.System.Data.DataColumn
        Private columnNaziv As Global.System.Data.DataColumn
        Private columnIDArtikla As Global.System.Data.DataColumn
        Private columnZaliha As Global.System.Data.DataColumn
        Private columnNC As Global.System.Data.DataColumn
        Private columnFakturnaCijena As Global.System.Data.DataColumn
        Private columnRabat As Global.System.Data.DataColumn
        Private columnRabatIznos As Global.System.Data.DataColumn
        Private columnPDVID As Global.System.Data.DataColumn
        Private columnPDVStopa As Global.System.Data.DataColumn
        Private columnAmbalaza As Global.System.Data.DataColumn
        Private columnStaraMPC As Global.System.Data.DataColumn
        Private columnNovaMPC As Global.System.Data.DataColumn
        Private columnEAN As Global.System.Data.DataColumn
        Private columnMarza As Global.System.Data.DataColumn
        Private columnPDVIznos As Global.System.Data.DataColumn
        Private columnStaraNC As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named Zapisnik with its 17 columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "Zapisnik"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies the table-level settings of another table into a new Zapisnik table that has none
        ''' of its columns. A source with no DataSet throws a NullReferenceException at the first
        ''' comparison.
        ''' </summary>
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

        ''' <summary>
        ''' Returns BrStavke, an Integer column at ordinal 0.
        ''' </summary>
        Public ReadOnly Property BrStavkeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrStavke
            End Get
        End Property

        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property

        Public ReadOnly Property IDArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArtikla
            End Get
        End Property

        ''' <summary>
        ''' Returns Zaliha, a Decimal column at ordinal 3.
        ''' </summary>
        Public ReadOnly Property ZalihaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZaliha
            End Get
        End Property

        Public ReadOnly Property NCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNC
            End Get
        End Property

        Public ReadOnly Property FakturnaCijenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFakturnaCijena
            End Get
        End Property

        Public ReadOnly Property RabatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRabat
            End Get
        End Property

        Public ReadOnly Property RabatIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRabatIznos
            End Get
        End Property

        ''' <summary>
        ''' Returns PDVID, typed Integer at ordinal 8.
        ''' </summary>
        Public ReadOnly Property PDVIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVID
            End Get
        End Property

        Public ReadOnly Property PDVStopaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVStopa
            End Get
        End Property

        Public ReadOnly Property AmbalazaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmbalaza
            End Get
        End Property

        ''' <summary>
        ''' Returns StaraMPC, a Decimal column. With NovaMPC also Decimal, the change between them
        ''' is exact: 12.90 − 11.50 gives 1.40.
        ''' </summary>
        Public ReadOnly Property StaraMPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStaraMPC
            End Get
        End Property

        ''' <summary>
        ''' Returns NovaMPC, the Decimal column added right after StaraMPC, at ordinal 12.
        ''' </summary>
        Public ReadOnly Property NovaMPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNovaMPC
            End Get
        End Property

        ''' <summary>
        ''' Returns EAN, a String column at ordinal 13.
        ''' </summary>
        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property

        Public ReadOnly Property MarzaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarza
            End Get
        End Property

        Public ReadOnly Property PDVIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVIznos
            End Get
        End Property

        ''' <summary>
        ''' Returns StaraNC, the last column at ordinal 16, typed Decimal like NC at ordinal 4.
        ''' </summary>
        Public ReadOnly Property StaraNCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStaraNC
            End Get
        End Property

        ''' <summary>
        ''' Binds the 17 fields by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnBrStavke = MyBase.Columns("BrStavke")
            Me.columnNaziv = MyBase.Columns("Naziv")
            Me.columnIDArtikla = MyBase.Columns("IDArtikla")
            Me.columnZaliha = MyBase.Columns("Zaliha")
            Me.columnNC = MyBase.Columns("NC")
            Me.columnFakturnaCijena = MyBase.Columns("FakturnaCijena")
            Me.columnRabat = MyBase.Columns("Rabat")
            Me.columnRabatIznos = MyBase.Columns("RabatIznos")
            Me.columnPDVID = MyBase.Columns("PDVID")
            Me.columnPDVStopa = MyBase.Columns("PDVStopa")
            Me.columnAmbalaza = MyBase.Columns("Ambalaza")
            Me.columnStaraMPC = MyBase.Columns("StaraMPC")
            Me.columnNovaMPC = MyBase.Columns("NovaMPC")
            Me.columnEAN = MyBase.Columns("EAN")
            Me.columnMarza = MyBase.Columns("Marza")
            Me.columnPDVIznos = MyBase.Columns("PDVIznos")
            Me.columnStaraNC = MyBase.Columns("StaraNC")
        End Sub

        ''' <summary>
        ''' Adds the 17 Zapisnik columns in a fixed order. BrStavke and PDVID are Integer, Naziv and
        ''' EAN are String, IDArtikla is Long, and the other twelve are Decimal. Marza, PDVIznos and
        ''' StaraNC come last, at ordinals 14 to 16, after EAN.
        ''' </summary>
        Private Sub InitClass()
            Me.columnBrStavke = New Global.System.Data.DataColumn("BrStavke", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrStavke)
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
            Me.columnIDArtikla = New Global.System.Data.DataColumn("IDArtikla", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArtikla)
            ' Zaliha is Decimal, so a negative amount such as −3.5 is stored as given. Nothing
            ' here limits the range beyond what Decimal itself allows.
            Me.columnZaliha = New Global.System.Data.DataColumn("Zaliha", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZaliha)
            Me.columnNC = New Global.System.Data.DataColumn("NC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNC)
            Me.columnFakturnaCijena = New Global.System.Data.DataColumn("FakturnaCijena", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFakturnaCijena)
            Me.columnRabat = New Global.System.Data.DataColumn("Rabat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRabat)
            Me.columnRabatIznos = New Global.System.Data.DataColumn("RabatIznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRabatIznos)
            Me.columnPDVID = New Global.System.Data.DataColumn("PDVID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVID)
            Me.columnPDVStopa = New Global.System.Data.DataColumn("PDVStopa", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVStopa)
            Me.columnAmbalaza = New Global.System.Data.DataColumn("Ambalaza", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmbalaza)
            ' StaraMPC and NovaMPC are both Decimal and adjacent, at ordinals 11 and 12.
            Me.columnStaraMPC = New Global.System.Data.DataColumn("StaraMPC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStaraMPC)
            Me.columnNovaMPC = New Global.System.Data.DataColumn("NovaMPC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNovaMPC)
            Me.columnEAN = New Global.System.Data.DataColumn("EAN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAN)
            Me.columnMarza = New Global.System.Data.DataColumn("Marza", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarza)
            Me.columnPDVIznos = New Global.System.Data.DataColumn("PDVIznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVIznos)
            ' StaraNC closes the list at ordinal 16.
            Me.columnStaraNC = New Global.System.Data.DataColumn("StaraNC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStaraNC)
        End Sub

        ''' <summary>
        ''' Returns an empty Zapisnik copy whose fields InitVars has rebound to the copy's own
        ''' columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ZapisnikDataTable = CType(MyBase.Clone,ZapisnikDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new ZapisnikDataTable that already holds its 17 columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ZapisnikDataTable()
        End Function

        ''' <summary>
        ''' Each Zapisnik row is made as a ZapisnikRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ZapisnikRow(builder)
        End Function

        ''' <summary>
        ''' Arrays of rows for this table are ZapisnikRow arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ZapisnikRow)
        End Function
    End Class

    Partial Public Class PrikazDokumentaDataTable
        Inherits Global.System.Data.TypedTableBase(Of PrikazDokumentaRow)


        ''' <summary>
        ''' Builds a table named PrikazDokumenta. Its InitClass adds no columns, so the table's
        ''' schema consists of whatever columns are added after construction.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "PrikazDokumenta"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies the settings of another table into a new PrikazDokumenta table. Values equal to
        ''' the source DataSet's are skipped, and a source with no DataSet throws a
        ''' NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Has no fields to rebind, so Clone leaves the clone with only what the base Clone copied.
        ''' </summary>
        Friend Sub InitVars()
        End Sub

        ''' <summary>
        ''' Adds no columns to PrikazDokumenta.
        ''' </summary>
        Private Sub InitClass()
        End Sub

        ''' <summary>
        ''' The copy it returns has the columns this table has at the moment of the call.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PrikazDokumentaDataTable = CType(MyBase.Clone,PrikazDokumentaDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new PrikazDokumentaDataTable with no columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PrikazDokumentaDataTable()
        End Function

        ''' <summary>
        ''' Rows of this table are PrikazDokumentaRow objects.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PrikazDokumentaRow(builder)
        End Function

        ''' <summary>
        ''' The element type of arrays of PrikazDokumenta rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PrikazDokumentaRow)
        End Function
    End Class

    Partial Public Class PrikazDokumentaRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The owning table, cast once in the constructor.
        ''' </summary>
        Private tablePrikazDokumenta As PrikazDokumentaDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws if the builder's table is not a PrikazDokumentaDataTable.
            Me.tablePrikazDokumenta = CType(Me.Table,PrikazDokumentaDataTable)
        End Sub
    End Class

    Partial Public Class ŠifreZaVageDataTable
        Inherits Global.System.Data.TypedTableBase(Of ŠifreZaVageRow)


        ''' <summary>
        ''' Builds a table named ŠifreZaVage, with the Š kept in the name. Tables("ŠifreZaVage")
        ''' finds it, while a name spelled without the Š does not. InitClass adds no columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The table name holds a non-ASCII letter. WriteXml encodes it as the XML element
            ' name, which allows that letter.
            Me.TableName = "ŠifreZaVage"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new ŠifreZaVage table. CaseSensitive, Locale and
        ''' Namespace are copied only when they differ from the source's DataSet, and a source
        ''' outside any DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' No column fields to bind after a Clone.
        ''' </summary>
        Friend Sub InitVars()
        End Sub

        ''' <summary>
        ''' Adds no columns.
        ''' </summary>
        Private Sub InitClass()
        End Sub

        ''' <summary>
        ''' Returns a schema copy of ŠifreZaVage with whatever columns the table has gained.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ŠifreZaVageDataTable = CType(MyBase.Clone,ŠifreZaVageDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new, column-less ŠifreZaVageDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ŠifreZaVageDataTable()
        End Function

        ''' <summary>
        ''' Each row is made as a ŠifreZaVageRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ŠifreZaVageRow(builder)
        End Function

        ''' <summary>
        ''' Arrays of rows for this table are ŠifreZaVageRow arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ŠifreZaVageRow)
        End Function
    End Class

    Partial Public Class ŠifreZaVageRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The ŠifreZaVage table of this row, stored typed.
        ''' </summary>
        Private tableŠifreZaVage As ŠifreZaVageDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast throws an InvalidCastException for a table of another class.
            Me.tableŠifreZaVage = CType(Me.Table,ŠifreZaVageDataTable)
        End Sub
    End Class

    Partial Public Class KnjigaPopisaDataTable
        Inherits Global.System.Data.TypedTableBase(Of KnjigaPopisaRow)

        ''' <summary>
        ''' The seven column fields of KnjigaPopisa.
        ''' </summary>
        Private columnBrojDokumenta As Global.System.Data.DataColumn
        Private columnDatum As Global.System.Data.DataColumn
        Private columnNazivDokumenta As Global.System.Data.DataColumn
        Private columnRB As Global.System.Data.DataColumn
        Private columnRazduzenje As Global.System.Data.DataColumn
        Private columnSaldo As Global.System.Data.DataColumn
        Private columnZaduzenje As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named KnjigaPopisa with seven columns, all typed Object.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "KnjigaPopisa"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies the settings of another table into a new KnjigaPopisa table without columns. A
        ''' source with no DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns BrojDokumenta, an Object column at ordinal 0.
        ''' </summary>
        Public ReadOnly Property BrojDokumentaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrojDokumenta
            End Get
        End Property

        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property

        Public ReadOnly Property NazivDokumentaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazivDokumenta
            End Get
        End Property

        Public ReadOnly Property RBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRB
            End Get
        End Property

        ''' <summary>
        ''' Returns Razduzenje, typed Object. A Decimal stored in it comes back as an Object holding
        ''' that Decimal.
        ''' </summary>
        Public ReadOnly Property RazduzenjeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRazduzenje
            End Get
        End Property

        ''' <summary>
        ''' Returns Saldo, typed Object here, unlike the Decimal Saldo of DTSkladisnaKartica.
        ''' </summary>
        Public ReadOnly Property SaldoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSaldo
            End Get
        End Property

        ''' <summary>
        ''' Returns Zaduzenje, the last column at ordinal 6.
        ''' </summary>
        Public ReadOnly Property ZaduzenjeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZaduzenje
            End Get
        End Property

        ''' <summary>
        ''' Binds the seven fields by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnBrojDokumenta = MyBase.Columns("BrojDokumenta")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnNazivDokumenta = MyBase.Columns("NazivDokumenta")
            Me.columnRB = MyBase.Columns("RB")
            Me.columnRazduzenje = MyBase.Columns("Razduzenje")
            Me.columnSaldo = MyBase.Columns("Saldo")
            Me.columnZaduzenje = MyBase.Columns("Zaduzenje")
        End Sub

        ''' <summary>
        ''' Adds seven Object columns: BrojDokumenta, Datum, NazivDokumenta, RB, Razduzenje, Saldo
        ''' and Zaduzenje. No value is converted or refused on assignment, so each row keeps the
        ''' types its writer used. A grid generated from this table gets ValueType Object in every
        ''' column.
        ''' </summary>
        Private Sub InitClass()
            Me.columnBrojDokumenta = New Global.System.Data.DataColumn("BrojDokumenta", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrojDokumenta)
            ' Datum is Object, so a date written as text and one written as a DateTime sort
            ' differently: text compares character by character, while Object comparisons between
            ' a String and a DateTime do not order them as dates.
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
            Me.columnNazivDokumenta = New Global.System.Data.DataColumn("NazivDokumenta", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazivDokumenta)
            Me.columnRB = New Global.System.Data.DataColumn("RB", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRB)
            Me.columnRazduzenje = New Global.System.Data.DataColumn("Razduzenje", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRazduzenje)
            ' Saldo at ordinal 5 holds any value. A figure summed from Razduzenje and Zaduzenje
            ' must convert both of them first.
            Me.columnSaldo = New Global.System.Data.DataColumn("Saldo", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSaldo)
            Me.columnZaduzenje = New Global.System.Data.DataColumn("Zaduzenje", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZaduzenje)
        End Sub

        ''' <summary>
        ''' Returns an empty KnjigaPopisa copy with its seven fields rebound by InitVars.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As KnjigaPopisaDataTable = CType(MyBase.Clone,KnjigaPopisaDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new KnjigaPopisaDataTable with its seven Object columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New KnjigaPopisaDataTable()
        End Function

        ''' <summary>
        ''' Each KnjigaPopisa row is made as a KnjigaPopisaRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New KnjigaPopisaRow(builder)
        End Function

        ''' <summary>
        ''' The row type for arrays of KnjigaPopisa rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(KnjigaPopisaRow)
        End Function
    End Class

    Partial Public Class KnjigaPopisaRow


        ''' <summary>
        ''' Keeps the row's table as a KnjigaPopisaDataTable.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws an InvalidCastException when the table is of another class.
            Me.tableKnjigaPopisa = CType(Me.Table,KnjigaPopisaDataTable)
        End Sub
    End Class

    Partial Public Class PregledPrimkiDataTable
        Inherits Global.System.Data.TypedTableBase(Of PregledPrimkiRow)

        ''' <summary>
        ''' The eight column fields of PregledPrimki.
        ''' </summary>
        Private columnIDPrimke As Global.System.Data.DataColumn
        Private columnBroj As Global.System.Data.DataColumn
        Private columnDatum As Global.System.Data.DataColumn
        Private columnDobavljac As Global.System.Data.DataColumn
        Private columnNapomena As Global.System.Data.DataColumn
        Private columnIznos As Global.System.Data.DataColumn
        Private columnMT As Global.System.Data.DataColumn
        Private columnStorno As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named PregledPrimki with its eight columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "PregledPrimki"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new PregledPrimki table without columns, skipping
        ''' values equal to the source DataSet's. A source with no DataSet throws a
        ''' NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns IDPrimke, a Long column at ordinal 0.
        ''' </summary>
        Public ReadOnly Property IDPrimkeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDPrimke
            End Get
        End Property

        ''' <summary>
        ''' Returns Broj, typed Integer here, while SpajanjeRacunaDobavljacaP types its Broj as
        ''' Long.
        ''' </summary>
        Public ReadOnly Property BrojColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBroj
            End Get
        End Property

        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property

        ''' <summary>
        ''' Returns Dobavljac, spelled without the č that KalkulacijeArtikla's Dobavljač column
        ''' carries. The two names differ, so one lookup does not find the other.
        ''' </summary>
        Public ReadOnly Property DobavljacColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDobavljac
            End Get
        End Property

        Public ReadOnly Property NapomenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNapomena
            End Get
        End Property

        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property

        ''' <summary>
        ''' Returns the MT column, typed Integer at ordinal 6.
        ''' </summary>
        Public ReadOnly Property MTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMT
            End Get
        End Property

        ''' <summary>
        ''' Returns Storno, the Boolean column at ordinal 7. New rows hold DBNull there.
        ''' </summary>
        Public ReadOnly Property StornoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStorno
            End Get
        End Property

        ''' <summary>
        ''' Binds the eight fields by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnIDPrimke = MyBase.Columns("IDPrimke")
            Me.columnBroj = MyBase.Columns("Broj")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnDobavljac = MyBase.Columns("Dobavljac")
            Me.columnNapomena = MyBase.Columns("Napomena")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnMT = MyBase.Columns("MT")
            Me.columnStorno = MyBase.Columns("Storno")
        End Sub

        ''' <summary>
        ''' Adds the eight columns in order: IDPrimke as Long, Broj as Integer, Datum as Date,
        ''' Dobavljac and Napomena as String, Iznos as Decimal, MT as Integer and Storno as Boolean.
        ''' Every column has a concrete type, so each assignment is converted or refused.
        ''' </summary>
        Private Sub InitClass()
            Me.columnIDPrimke = New Global.System.Data.DataColumn("IDPrimke", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDPrimke)
            Me.columnBroj = New Global.System.Data.DataColumn("Broj", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBroj)
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
            Me.columnDobavljac = New Global.System.Data.DataColumn("Dobavljac", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDobavljac)
            Me.columnNapomena = New Global.System.Data.DataColumn("Napomena", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNapomena)
            ' Iznos is Decimal. A total summed over rows with Compute("Sum(Iznos)", "") stays
            ' Decimal, with no rounding to binary.
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            Me.columnMT = New Global.System.Data.DataColumn("MT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMT)
            ' Storno is Boolean. A Select filter such as "Storno = True" skips the rows that hold
            ' DBNull.
            Me.columnStorno = New Global.System.Data.DataColumn("Storno", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStorno)
        End Sub

        ''' <summary>
        ''' Returns an empty PregledPrimki copy with its eight fields rebound.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PregledPrimkiDataTable = CType(MyBase.Clone,PregledPrimkiDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new PregledPrimkiDataTable with its eight columns already built.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PregledPrimkiDataTable()
        End Function

        ''' <summary>
        ''' Each PregledPrimki row is made as a PregledPrimkiRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PregledPrimkiRow(builder)
        End Function

        ''' <summary>
        ''' Arrays of rows for PregledPrimki are PregledPrimkiRow arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PregledPrimkiRow)
        End Function
    End Class

    Partial Public Class SpajanjeRacunaDobavljacaPDataTable
        Inherits Global.System.Data.TypedTableBase(Of SpajanjeRacunaDobavljacaPRow)

        ''' <summary>
        ''' The five column fields of SpajanjeRacunaDobavljacaP.
        ''' </summary>
        Private columnIDPrimke As Global.System.Data.DataColumn
        Private columnBroj As Global.System.Data.DataColumn
        Private columnDatum As Global.System.Data.DataColumn
        Private columnIznos As Global.System.Data.DataColumn
        Private columnRacun As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named SpajanjeRacunaDobavljacaP with five columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "SpajanjeRacunaDobavljacaP"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new SpajanjeRacunaDobavljacaP table with no
        ''' columns. A source outside any DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns IDPrimke, a Long column, as in PregledPrimki.
        ''' </summary>
        Public ReadOnly Property IDPrimkeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDPrimke
            End Get
        End Property

        ''' <summary>
        ''' Returns Broj, typed Long here, so a value copied from PregledPrimki's Integer Broj
        ''' widens without loss.
        ''' </summary>
        Public ReadOnly Property BrojColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBroj
            End Get
        End Property

        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property

        ''' <summary>
        ''' Returns Iznos, a Decimal column at ordinal 3.
        ''' </summary>
        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property

        ''' <summary>
        ''' Returns Racun, the String column added last, at ordinal 4.
        ''' </summary>
        Public ReadOnly Property RacunColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRacun
            End Get
        End Property

        ''' <summary>
        ''' Binds the five fields by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnIDPrimke = MyBase.Columns("IDPrimke")
            Me.columnBroj = MyBase.Columns("Broj")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnRacun = MyBase.Columns("Racun")
        End Sub

        ''' <summary>
        ''' Adds five columns: IDPrimke and Broj as Long, Datum as Date, Iznos as Decimal and Racun
        ''' as String. Their ordinals run from 0 to 4 in that order.
        ''' </summary>
        Private Sub InitClass()
            Me.columnIDPrimke = New Global.System.Data.DataColumn("IDPrimke", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDPrimke)
            ' Broj is Long here, unlike in PregledPrimki. A Long above 2,147,483,647 stored here
            ' cannot go back into an Integer Broj without an overflow.
            Me.columnBroj = New Global.System.Data.DataColumn("Broj", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBroj)
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            ' Racun is a String, so a number assigned to it is stored as its text.
            Me.columnRacun = New Global.System.Data.DataColumn("Racun", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRacun)
        End Sub

        ''' <summary>
        ''' Returns an empty copy of this table with its five fields rebound.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SpajanjeRacunaDobavljacaPDataTable = CType(MyBase.Clone,SpajanjeRacunaDobavljacaPDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new SpajanjeRacunaDobavljacaPDataTable with its columns already in place.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SpajanjeRacunaDobavljacaPDataTable()
        End Function

        ''' <summary>
        ''' Each row of this table is a SpajanjeRacunaDobavljacaPRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SpajanjeRacunaDobavljacaPRow(builder)
        End Function

        ''' <summary>
        ''' The element type of row arrays for this table.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SpajanjeRacunaDobavljacaPRow)
        End Function
    End Class

    Partial Public Class FaktureDataTable


        ''' <summary>
        ''' Builds a table named Fakture. Its columns come from InitClass, which runs between
        ''' BeginInit and EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "Fakture"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies the table-level settings of another table into a new Fakture table that has no
        ''' columns. A source with no DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns the NazivArtikla column field, which is only as current as the last InitClass or
        ''' InitVars that set it.
        ''' </summary>
        Public ReadOnly Property NazivArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazivArtikla
            End Get
        End Property

        Public ReadOnly Property KolicinaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicina
            End Get
        End Property

        Public ReadOnly Property AmbalazaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmbalaza
            End Get
        End Property

        ''' <summary>
        ''' Returns the Popust column field. FinPregled2 also has a Popust column.
        ''' </summary>
        Public ReadOnly Property PopustColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPopust
            End Get
        End Property

        ''' <summary>
        ''' Returns the VPC column field.
        ''' </summary>
        Public ReadOnly Property VPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVPC
            End Get
        End Property

        ''' <summary>
        ''' Returns StopaPDV. In this table the name puts Stopa before PDV, unlike PDVStopa
        ''' elsewhere, so a lookup by the other spelling finds nothing.
        ''' </summary>
        Public ReadOnly Property StopaPDVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStopaPDV
            End Get
        End Property

        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property

        ''' <summary>
        ''' A typed event whose handler receives a FaktureRowChangeEvent, with the row already typed
        ''' as FaktureRow.
        ''' </summary>
        Public Event FaktureRowChanging As FaktureRowChangeEventHandler

        Public Event FaktureRowChanged As FaktureRowChangeEventHandler

        ''' <summary>
        ''' FaktureRowDeleting and FaktureRowDeleted share the FaktureRowChangeEventHandler
        ''' signature with the two change events.
        ''' </summary>
        Public Event FaktureRowDeleting As FaktureRowChangeEventHandler

        Public Event FaktureRowDeleted As FaktureRowChangeEventHandler
    End Class

    Partial Public Class UlazniRacuniRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The UlazniRacuni table of this row, stored typed so the row's code needs no cast.
        ''' </summary>
        Private tableUlazniRacuni As UlazniRacuniDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws an InvalidCastException if the builder's table is not an
            ' UlazniRacuniDataTable.
            Me.tableUlazniRacuni = CType(Me.Table,UlazniRacuniDataTable)
        End Sub
    End Class

    Partial Public Class PregledPovrataDataTable
        Inherits Global.System.Data.TypedTableBase(Of PregledPovrataRow)


        ''' <summary>
        ''' Builds a table named PregledPovrata. Its InitClass adds no columns, so the table's
        ''' schema is whatever columns are added later.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "PregledPovrata"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new PregledPovrata table. Values equal to the
        ''' source DataSet's are skipped, and a source without a DataSet throws a
        ''' NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' No fields to rebind after a Clone.
        ''' </summary>
        Friend Sub InitVars()
        End Sub

        ''' <summary>
        ''' Adds no columns.
        ''' </summary>
        Private Sub InitClass()
        End Sub

        ''' <summary>
        ''' The copy carries the columns this table has when Clone is called.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PregledPovrataDataTable = CType(MyBase.Clone,PregledPovrataDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new PregledPovrataDataTable with no columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PregledPovrataDataTable()
        End Function

        ''' <summary>
        ''' Each row is made as a PregledPovrataRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PregledPovrataRow(builder)
        End Function

        ''' <summary>
        ''' Arrays of rows for PregledPovrata are PregledPovrataRow arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PregledPovrataRow)
        End Function
    End Class

    Partial Public Class PregledPovrataRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The owning table, cast once when the row is made.
        ''' </summary>
        Private tablePregledPovrata As PregledPovrataDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws for a builder from a table that is not a PregledPovrataDataTable.
            Me.tablePregledPovrata = CType(Me.Table,PregledPovrataDataTable)
        End Sub
    End Class

    Partial Public Class PregledOtpisaDataTable
        Inherits Global.System.Data.TypedTableBase(Of PregledOtpisaRow)

        ''' <summary>
        ''' The seven column fields of PregledOtpisa.
        ''' </summary>
        Private columnIDOtpisa As Global.System.Data.DataColumn
        Private columnBroj As Global.System.Data.DataColumn
        Private columnDatum As Global.System.Data.DataColumn
        Private columnMT As Global.System.Data.DataColumn
        Private columnNapomena As Global.System.Data.DataColumn
        Private columnIznos As Global.System.Data.DataColumn
        Private columnStorno As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named PregledOtpisa with its seven columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "PregledOtpisa"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new PregledOtpisa table without columns, skipping
        ''' values equal to the source DataSet's. A source with no DataSet throws a
        ''' NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns IDOtpisa, a Long column at ordinal 0.
        ''' </summary>
        Public ReadOnly Property IDOtpisaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDOtpisa
            End Get
        End Property

        Public ReadOnly Property BrojColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBroj
            End Get
        End Property

        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property

        ''' <summary>
        ''' Returns the MT column, typed Integer at ordinal 3.
        ''' </summary>
        Public ReadOnly Property MTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMT
            End Get
        End Property

        Public ReadOnly Property NapomenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNapomena
            End Get
        End Property

        ''' <summary>
        ''' Returns Iznos, a Decimal column at ordinal 5.
        ''' </summary>
        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property

        ''' <summary>
        ''' Returns Storno, a Boolean column at ordinal 6, as in PregledPrimki.
        ''' </summary>
        Public ReadOnly Property StornoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStorno
            End Get
        End Property

        ''' <summary>
        ''' Binds the seven fields by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnIDOtpisa = MyBase.Columns("IDOtpisa")
            Me.columnBroj = MyBase.Columns("Broj")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnMT = MyBase.Columns("MT")
            Me.columnNapomena = MyBase.Columns("Napomena")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnStorno = MyBase.Columns("Storno")
        End Sub

        ''' <summary>
        ''' Adds seven columns: IDOtpisa as Long, Broj as Integer, Datum as Date, MT as Integer,
        ''' Napomena as String, Iznos as Decimal and Storno as Boolean. The order fixes the ordinals
        ''' from 0 to 6.
        ''' </summary>
        Private Sub InitClass()
            Me.columnIDOtpisa = New Global.System.Data.DataColumn("IDOtpisa", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDOtpisa)
            Me.columnBroj = New Global.System.Data.DataColumn("Broj", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBroj)
            ' Datum converts assigned values to DateTime, so a string that does not parse as a
            ' date makes the assignment throw.
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
            Me.columnMT = New Global.System.Data.DataColumn("MT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMT)
            Me.columnNapomena = New Global.System.Data.DataColumn("Napomena", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNapomena)
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            ' Storno is Boolean with no default. A new row holds DBNull until it is set.
            Me.columnStorno = New Global.System.Data.DataColumn("Storno", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStorno)
        End Sub

        ''' <summary>
        ''' Returns an empty PregledOtpisa copy with its fields rebound by InitVars.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PregledOtpisaDataTable = CType(MyBase.Clone,PregledOtpisaDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new PregledOtpisaDataTable with its seven columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PregledOtpisaDataTable()
        End Function

        ''' <summary>
        ''' Each PregledOtpisa row is a PregledOtpisaRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PregledOtpisaRow(builder)
        End Function

        ''' <summary>
        ''' The element type for arrays of PregledOtpisa rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PregledOtpisaRow)
        End Function
    End Class

    Partial Public Class PregledOtpisaRow


        ''' <summary>
        ''' Keeps the row's table as a PregledOtpisaDataTable.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast throws an InvalidCastException for a table of another class.
            Me.tablePregledOtpisa = CType(Me.Table,PregledOtpisaDataTable)
        End Sub
    End Class

    Partial Public Class PregledMSDataTable

        ''' <summary>
        ''' The eight column fields of PregledMS.
        ''' </summary>
        Private columnIDMS As Global.System.Data.DataColumn
        Private columnBroj As Global.System.Data.DataColumn
        Private columnDatum As Global.System.Data.DataColumn
        Private columnDopremno As Global.System.Data.DataColumn
        Private columnNapomena As Global.System.Data.DataColumn
        Private columnIznos As Global.System.Data.DataColumn
        Private columnUlaz As Global.System.Data.DataColumn
        Private columnStorno As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named PregledMS with its eight columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "PregledMS"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new PregledMS table with no columns. A source
        ''' outside any DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns IDMS, a Long column at ordinal 0.
        ''' </summary>
        Public ReadOnly Property IDMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDMS
            End Get
        End Property

        Public ReadOnly Property BrojColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBroj
            End Get
        End Property

        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property

        ''' <summary>
        ''' Returns Dopremno, typed Integer at ordinal 3.
        ''' </summary>
        Public ReadOnly Property DopremnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDopremno
            End Get
        End Property

        Public ReadOnly Property NapomenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNapomena
            End Get
        End Property

        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property

        ''' <summary>
        ''' Returns Ulaz, which in PregledMS is Boolean, whereas DTSkladisnaKartica types its Ulaz
        ''' as Decimal.
        ''' </summary>
        Public ReadOnly Property UlazColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUlaz
            End Get
        End Property

        ''' <summary>
        ''' Returns Storno, the second Boolean column, at ordinal 7.
        ''' </summary>
        Public ReadOnly Property StornoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStorno
            End Get
        End Property

        ''' <summary>
        ''' A typed event for PregledMS rows, using the PregledMSRowChangeEventHandler delegate
        ''' declared near the end of this class.
        ''' </summary>
        Public Event PregledMSRowChanging As PregledMSRowChangeEventHandler

        Public Event PregledMSRowChanged As PregledMSRowChangeEventHandler

        ''' <summary>
        ''' PregledMSRowDeleting and PregledMSRowDeleted take the same handler signature as the two
        ''' change events.
        ''' </summary>
        Public Event PregledMSRowDeleting As PregledMSRowChangeEventHandler

        Public Event PregledMSRowDeleted As PregledMSRowChangeEventHandler

        ''' <summary>
        ''' Binds the eight fields by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnIDMS = MyBase.Columns("IDMS")
            Me.columnBroj = MyBase.Columns("Broj")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnDopremno = MyBase.Columns("Dopremno")
            Me.columnNapomena = MyBase.Columns("Napomena")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnUlaz = MyBase.Columns("Ulaz")
            Me.columnStorno = MyBase.Columns("Storno")
        End Sub

        ''' <summary>
        ''' Adds eight columns: IDMS as Long, Broj as Integer, Datum as Date, Dopremno as Integer,
        ''' Napomena as String, Iznos as Decimal, and Ulaz and Storno as Boolean.
        ''' </summary>
        Private Sub InitClass()
            Me.columnIDMS = New Global.System.Data.DataColumn("IDMS", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDMS)
            Me.columnBroj = New Global.System.Data.DataColumn("Broj", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBroj)
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
            Me.columnDopremno = New Global.System.Data.DataColumn("Dopremno", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDopremno)
            Me.columnNapomena = New Global.System.Data.DataColumn("Napomena", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNapomena)
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            ' Ulaz and Storno are both Boolean with no default. A filter "Ulaz = False" does not
            ' match rows that hold DBNull.
            Me.columnUlaz = New Global.System.Data.DataColumn("Ulaz", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUlaz)
            Me.columnStorno = New Global.System.Data.DataColumn("Storno", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStorno)
        End Sub

        ''' <summary>
        ''' Returns an empty PregledMS copy whose fields point at its own columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PregledMSDataTable = CType(MyBase.Clone,PregledMSDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new PregledMSDataTable with its eight columns built.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PregledMSDataTable()
        End Function
    End Class

    Partial Public Class PregledFinMPRZakljucenoDataTable


        ''' <summary>
        ''' Binds Stopa, Osnovica and IznosPoreza by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnStopa = MyBase.Columns("Stopa")
            Me.columnOsnovica = MyBase.Columns("Osnovica")
            Me.columnIznosPoreza = MyBase.Columns("IznosPoreza")
        End Sub

        ''' <summary>
        ''' Adds three Decimal columns: Stopa, Osnovica and IznosPoreza. Decimal keeps a product
        ''' such as 100.00 × 0.25 exact at 25.0000.
        ''' </summary>
        Private Sub InitClass()
            Me.columnStopa = New Global.System.Data.DataColumn("Stopa", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStopa)
            Me.columnOsnovica = New Global.System.Data.DataColumn("Osnovica", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOsnovica)
            Me.columnIznosPoreza = New Global.System.Data.DataColumn("IznosPoreza", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznosPoreza)
        End Sub

        ''' <summary>
        ''' Returns an empty copy of this table with its three fields rebound.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PregledFinMPRZakljucenoDataTable = CType(MyBase.Clone,PregledFinMPRZakljucenoDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new PregledFinMPRZakljucenoDataTable for the base Clone and Copy.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PregledFinMPRZakljucenoDataTable()
        End Function

        ''' <summary>
        ''' Each row is made as a PregledFinMPRZakljucenoRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PregledFinMPRZakljucenoRow(builder)
        End Function

        ''' <summary>
        ''' Arrays of rows for this table hold PregledFinMPRZakljucenoRow elements.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PregledFinMPRZakljucenoRow)
        End Function
    End Class

    Partial Public Class InventuraUskladjenjeDataTable

        ''' <summary>
        ''' The 14 column fields of InventuraUskladjenje.
        ''' </summary>
        Private columnID As Global.System.Data.DataColumn
        Private columnBrStavke As Global.System.Data.DataColumn
        Private columnIDArtikla As Global.System.Data.DataColumn
        Private columnKolicinaPrije As Global.System.Data.DataColumn
        Private columnKolicinaPoslije As Global.System.Data.DataColumn
        Private columnNC As Global.System.Data.DataColumn
        Private columnMarza As Global.System.Data.DataColumn
        Private columnMarzaIznos As Global.System.Data.DataColumn
        Private columnPDVID As Global.System.Data.DataColumn
        Private columnPDVStopa As Global.System.Data.DataColumn
        Private columnPDVIznos As Global.System.Data.DataColumn
        Private columnAmbalaza As Global.System.Data.DataColumn
        Private columnMPC As Global.System.Data.DataColumn
        Private columnEAN As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named InventuraUskladjenje with its 14 columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "InventuraUskladjenje"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new InventuraUskladjenje table without columns.
        ''' CaseSensitive, Locale and Namespace are taken only where they differ from the source's
        ''' DataSet, and a source with no DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns ID, a Long column at ordinal 0.
        ''' </summary>
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        Public ReadOnly Property BrStavkeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrStavke
            End Get
        End Property

        Public ReadOnly Property IDArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArtikla
            End Get
        End Property

        ''' <summary>
        ''' Returns KolicinaPrije, a Decimal column, as in Inventura.
        ''' </summary>
        Public ReadOnly Property KolicinaPrijeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicinaPrije
            End Get
        End Property

        ''' <summary>
        ''' Returns KolicinaPoslije, the Decimal column added right after KolicinaPrije, at ordinal
        ''' 4.
        ''' </summary>
        Public ReadOnly Property KolicinaPoslijeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicinaPoslije
            End Get
        End Property

        Public ReadOnly Property NCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNC
            End Get
        End Property

        Public ReadOnly Property MarzaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarza
            End Get
        End Property

        Public ReadOnly Property MarzaIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarzaIznos
            End Get
        End Property

        ''' <summary>
        ''' Returns PDVID, typed Integer at ordinal 8.
        ''' </summary>
        Public ReadOnly Property PDVIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVID
            End Get
        End Property

        Public ReadOnly Property PDVStopaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVStopa
            End Get
        End Property

        Public ReadOnly Property PDVIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVIznos
            End Get
        End Property

        Public ReadOnly Property AmbalazaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmbalaza
            End Get
        End Property

        Public ReadOnly Property MPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPC
            End Get
        End Property

        ''' <summary>
        ''' Returns EAN, a String column added last, at ordinal 13.
        ''' </summary>
        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property

        ''' <summary>
        ''' Binds the 14 fields by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnBrStavke = MyBase.Columns("BrStavke")
            Me.columnIDArtikla = MyBase.Columns("IDArtikla")
            Me.columnKolicinaPrije = MyBase.Columns("KolicinaPrije")
            Me.columnKolicinaPoslije = MyBase.Columns("KolicinaPoslije")
            Me.columnNC = MyBase.Columns("NC")
            Me.columnMarza = MyBase.Columns("Marza")
            Me.columnMarzaIznos = MyBase.Columns("MarzaIznos")
            Me.columnPDVID = MyBase.Columns("PDVID")
            Me.columnPDVStopa = MyBase.Columns("PDVStopa")
            Me.columnPDVIznos = MyBase.Columns("PDVIznos")
            Me.columnAmbalaza = MyBase.Columns("Ambalaza")
            Me.columnMPC = MyBase.Columns("MPC")
            Me.columnEAN = MyBase.Columns("EAN")
        End Sub

        ''' <summary>
        ''' Adds 14 columns: ID and IDArtikla as Long, BrStavke and PDVID as Integer, EAN as String,
        ''' and nine Decimal columns. Each assignment is converted to the column's type or refused.
        ''' </summary>
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnBrStavke = New Global.System.Data.DataColumn("BrStavke", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrStavke)
            Me.columnIDArtikla = New Global.System.Data.DataColumn("IDArtikla", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArtikla)
            ' KolicinaPrije and KolicinaPoslije are both Decimal, so a difference such as 7 − 9.5
            ' gives exactly −2.5.
            Me.columnKolicinaPrije = New Global.System.Data.DataColumn("KolicinaPrije", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKolicinaPrije)
            Me.columnKolicinaPoslije = New Global.System.Data.DataColumn("KolicinaPoslije", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKolicinaPoslije)
            Me.columnNC = New Global.System.Data.DataColumn("NC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNC)
            Me.columnMarza = New Global.System.Data.DataColumn("Marza", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarza)
            Me.columnMarzaIznos = New Global.System.Data.DataColumn("MarzaIznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarzaIznos)
            Me.columnPDVID = New Global.System.Data.DataColumn("PDVID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVID)
            Me.columnPDVStopa = New Global.System.Data.DataColumn("PDVStopa", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVStopa)
            Me.columnPDVIznos = New Global.System.Data.DataColumn("PDVIznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDVIznos)
            ' Ambalaza and MPC are Decimal here, as in Inventura, not Object as in Povratnice.
            Me.columnAmbalaza = New Global.System.Data.DataColumn("Ambalaza", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmbalaza)
            Me.columnMPC = New Global.System.Data.DataColumn("MPC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPC)
            Me.columnEAN = New Global.System.Data.DataColumn("EAN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAN)
        End Sub

        ''' <summary>
        ''' Returns an empty InventuraUskladjenje copy with its 14 fields rebound.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As InventuraUskladjenjeDataTable = CType(MyBase.Clone,InventuraUskladjenjeDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new InventuraUskladjenjeDataTable with its columns built.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New InventuraUskladjenjeDataTable()
        End Function

        ''' <summary>
        ''' Each row is made as an InventuraUskladjenjeRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New InventuraUskladjenjeRow(builder)
        End Function

        ''' <summary>
        ''' The element type of row arrays for this table.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(InventuraUskladjenjeRow)
        End Function
    End Class

    Partial Public Class PrimkeUGORow


        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws an InvalidCastException if the row's table is not a PrimkeUGODataTable.
            Me.tablePrimkeUGO = CType(Me.Table,PrimkeUGODataTable)
        End Sub
    End Class

    Partial Public Class PorezPDVRow


        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast ties each PorezPDVRow to a PorezPDVDataTable.
            Me.tablePorezPDV = CType(Me.Table,PorezPDVDataTable)
        End Sub
    End Class

    Partial Public Class JMJRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The JMJ table of this row, stored typed.
        ''' </summary>
        Private tableJMJ As JMJDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws for a builder whose table is not a JMJDataTable.
            Me.tableJMJ = CType(Me.Table,JMJDataTable)
        End Sub
    End Class

    Partial Public Class PregledRobnoRow


        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Keeps the row's table as a PregledRobnoDataTable, throwing for a table of another
            ' class.
            Me.tablePregledRobno = CType(Me.Table,PregledRobnoDataTable)
        End Sub
    End Class

    Partial Public Class ExportImportDataTable
        Inherits Global.System.Data.TypedTableBase(Of ExportImportRow)

        ''' <summary>
        ''' The single column field of ExportImport.
        ''' </summary>
        Private columnNaziv As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named ExportImport with one String column, Naziv.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "ExportImport"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new ExportImport table that gets no column, so
        ''' NazivColumn reads Nothing. A source with no DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns Naziv, the table's only column.
        ''' </summary>
        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property

        ''' <summary>
        ''' Rebinds Naziv by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnNaziv = MyBase.Columns("Naziv")
        End Sub

        ''' <summary>
        ''' Adds Naziv as a String column at ordinal 0.
        ''' </summary>
        Private Sub InitClass()
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
        End Sub

        ''' <summary>
        ''' Returns an empty ExportImport copy with NazivColumn bound to the copy's column.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ExportImportDataTable = CType(MyBase.Clone,ExportImportDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new ExportImportDataTable with its one column.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ExportImportDataTable()
        End Function

        ''' <summary>
        ''' Each ExportImport row is an ExportImportRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ExportImportRow(builder)
        End Function

        ''' <summary>
        ''' The row type for arrays of ExportImport rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ExportImportRow)
        End Function
    End Class

    Partial Public Class DeklaracijeZapisnikDataTable
        Inherits Global.System.Data.TypedTableBase(Of DeklaracijeZapisnikRow)

        ''' <summary>
        ''' The seven column fields of DeklaracijeZapisnik.
        ''' </summary>
        Private columnEAN As Global.System.Data.DataColumn
        Private columnNaziv As Global.System.Data.DataColumn
        Private columnStaraMPC As Global.System.Data.DataColumn
        Private columnNovaMPC As Global.System.Data.DataColumn
        Private columnNapomena As Global.System.Data.DataColumn
        Private columnJMJ As Global.System.Data.DataColumn
        Private columnIDArtikla As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named DeklaracijeZapisnik with its seven columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "DeklaracijeZapisnik"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new DeklaracijeZapisnik table without columns. A
        ''' source with no DataSet throws a NullReferenceException.
        ''' </summary>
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

        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property

        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property

        ''' <summary>
        ''' Returns StaraMPC, a Decimal column, as in Zapisnik.
        ''' </summary>
        Public ReadOnly Property StaraMPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStaraMPC
            End Get
        End Property

        ''' <summary>
        ''' Returns NovaMPC, a Decimal column at ordinal 3.
        ''' </summary>
        Public ReadOnly Property NovaMPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNovaMPC
            End Get
        End Property

        Public ReadOnly Property NapomenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNapomena
            End Get
        End Property

        Public ReadOnly Property JMJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJMJ
            End Get
        End Property

        ''' <summary>
        ''' Returns IDArtikla, added last here, at ordinal 6, and typed Long.
        ''' </summary>
        Public ReadOnly Property IDArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArtikla
            End Get
        End Property

        ''' <summary>
        ''' Binds the seven fields by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnEAN = MyBase.Columns("EAN")
            Me.columnNaziv = MyBase.Columns("Naziv")
            Me.columnStaraMPC = MyBase.Columns("StaraMPC")
            Me.columnNovaMPC = MyBase.Columns("NovaMPC")
            Me.columnNapomena = MyBase.Columns("Napomena")
            Me.columnJMJ = MyBase.Columns("JMJ")
            Me.columnIDArtikla = MyBase.Columns("IDArtikla")
        End Sub

        ''' <summary>
        ''' Adds seven columns: EAN, Naziv, Napomena and JMJ as String, StaraMPC and NovaMPC as
        ''' Decimal, and IDArtikla as Long. IDArtikla comes last, so index 0 of a row is EAN.
        ''' </summary>
        Private Sub InitClass()
            Me.columnEAN = New Global.System.Data.DataColumn("EAN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAN)
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
            ' StaraMPC and NovaMPC are Decimal, like the columns of the same names in Zapisnik, so
            ' values copied between the two tables need no conversion.
            Me.columnStaraMPC = New Global.System.Data.DataColumn("StaraMPC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStaraMPC)
            Me.columnNovaMPC = New Global.System.Data.DataColumn("NovaMPC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNovaMPC)
            Me.columnNapomena = New Global.System.Data.DataColumn("Napomena", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNapomena)
            Me.columnJMJ = New Global.System.Data.DataColumn("JMJ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJMJ)
            Me.columnIDArtikla = New Global.System.Data.DataColumn("IDArtikla", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArtikla)
        End Sub

        ''' <summary>
        ''' Returns an empty DeklaracijeZapisnik copy with its fields rebound.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DeklaracijeZapisnikDataTable = CType(MyBase.Clone,DeklaracijeZapisnikDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new DeklaracijeZapisnikDataTable with its seven columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DeklaracijeZapisnikDataTable()
        End Function

        ''' <summary>
        ''' Each row is a DeklaracijeZapisnikRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DeklaracijeZapisnikRow(builder)
        End Function

        ''' <summary>
        ''' The element type for arrays of DeklaracijeZapisnik rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DeklaracijeZapisnikRow)
        End Function
    End Class

    Partial Public Class PovratUGODataTable


        ''' <summary>
        ''' Builds a table named PovratUGO, whose columns come from its InitClass run between
        ''' BeginInit and EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "PovratUGO"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new PovratUGO table with no columns. Values equal
        ''' to the source DataSet's are skipped, and a source with no DataSet throws a
        ''' NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns the BrStavke column field.
        ''' </summary>
        Public ReadOnly Property BrStavkeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrStavke
            End Get
        End Property

        Public ReadOnly Property IDArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArtikla
            End Get
        End Property

        Public ReadOnly Property NazivArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazivArtikla
            End Get
        End Property

        Public ReadOnly Property KolicinaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicina
            End Get
        End Property

        ''' <summary>
        ''' Returns the KolicinaJMJ column field, which sits beside Kolicina.
        ''' </summary>
        Public ReadOnly Property KolicinaJMJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicinaJMJ
            End Get
        End Property

        Public ReadOnly Property NCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNC
            End Get
        End Property

        ''' <summary>
        ''' Returns the NCJMJ column field.
        ''' </summary>
        Public ReadOnly Property NCJMJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNCJMJ
            End Get
        End Property

        ''' <summary>
        ''' Returns the UdioJMJ column field. InventuraUGO has a column of the same name.
        ''' </summary>
        Public ReadOnly Property UdioJMJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUdioJMJ
            End Get
        End Property

        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property

        ''' <summary>
        ''' Returns the Sifra column field. Kalkulacije also has a Sifra column.
        ''' </summary>
        Public ReadOnly Property SifraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra
            End Get
        End Property

        Public ReadOnly Property PDVIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVID
            End Get
        End Property

        Public ReadOnly Property PDVStopaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVStopa
            End Get
        End Property

        Public ReadOnly Property PDVIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVIznos
            End Get
        End Property

        ''' <summary>
        ''' Binds 14 fields by name after a Clone, including KolicinaNesukladno, which is looked up
        ''' the same way as the others.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnBrStavke = MyBase.Columns("BrStavke")
            Me.columnIDArtikla = MyBase.Columns("IDArtikla")
            Me.columnNazivArtikla = MyBase.Columns("NazivArtikla")
            Me.columnKolicina = MyBase.Columns("Kolicina")
            Me.columnKolicinaJMJ = MyBase.Columns("KolicinaJMJ")
            Me.columnNC = MyBase.Columns("NC")
            Me.columnNCJMJ = MyBase.Columns("NCJMJ")
            Me.columnUdioJMJ = MyBase.Columns("UdioJMJ")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnSifra = MyBase.Columns("Sifra")
            Me.columnPDVID = MyBase.Columns("PDVID")
            Me.columnPDVStopa = MyBase.Columns("PDVStopa")
            Me.columnPDVIznos = MyBase.Columns("PDVIznos")
            Me.columnKolicinaNesukladno = MyBase.Columns("KolicinaNesukladno")
        End Sub

        ''' <summary>
        ''' Returns an empty PovratUGO copy whose fields InitVars has bound to the copy's columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PovratUGODataTable = CType(MyBase.Clone,PovratUGODataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new PovratUGODataTable for the base Clone and Copy.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PovratUGODataTable()
        End Function
    End Class

    Partial Public Class OtpisUGORow


        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws an InvalidCastException if the row's table is not an OtpisUGODataTable.
            Me.tableOtpisUGO = CType(Me.Table,OtpisUGODataTable)
        End Sub
    End Class

    Partial Public Class DBPoljaDataTable


        ''' <summary>
        ''' Copies another table's settings into a new DBPolja table without columns. A source with
        ''' no DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Binds PoljeA and PoljeSQL by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnPoljeA = MyBase.Columns("PoljeA")
            Me.columnPoljeSQL = MyBase.Columns("PoljeSQL")
        End Sub

        ''' <summary>
        ''' Adds two Object columns, PoljeA and PoljeSQL. Both keep whatever value is assigned,
        ''' without conversion.
        ''' </summary>
        Private Sub InitClass()
            Me.columnPoljeA = New Global.System.Data.DataColumn("PoljeA", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPoljeA)
            Me.columnPoljeSQL = New Global.System.Data.DataColumn("PoljeSQL", GetType(Object), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPoljeSQL)
        End Sub

        ''' <summary>
        ''' Returns an empty DBPolja copy with its two fields rebound.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DBPoljaDataTable = CType(MyBase.Clone,DBPoljaDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new DBPoljaDataTable with its two columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DBPoljaDataTable()
        End Function

        ''' <summary>
        ''' Each DBPolja row is a DBPoljaRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DBPoljaRow(builder)
        End Function

        ''' <summary>
        ''' The element type for arrays of DBPolja rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DBPoljaRow)
        End Function
    End Class

    Partial Public Class DBPoljaRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The DBPolja table of this row, stored typed.
        ''' </summary>
        Private tableDBPolja As DBPoljaDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws for a builder from a table of another class.
            Me.tableDBPolja = CType(Me.Table,DBPoljaDataTable)
        End Sub
    End Class

    Partial Public Class InventuraUGODataTable


        ''' <summary>
        ''' Builds a table named InventuraUGO. Its InitClass runs between BeginInit and EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "InventuraUGO"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new InventuraUGO table with no columns. A source
        ''' with no DataSet throws a NullReferenceException.
        ''' </summary>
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

        Public ReadOnly Property BrStavkeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrStavke
            End Get
        End Property

        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property

        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property

        Public ReadOnly Property IDArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArtikla
            End Get
        End Property

        ''' <summary>
        ''' Returns the KolicinaPrije column field. Inventura and InventuraUskladjenje have columns
        ''' of the same name.
        ''' </summary>
        Public ReadOnly Property KolicinaPrijeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicinaPrije
            End Get
        End Property

        ''' <summary>
        ''' Returns the KolicinaPoslije column field.
        ''' </summary>
        Public ReadOnly Property KolicinaPoslijeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicinaPoslije
            End Get
        End Property

        Public ReadOnly Property PDVStopaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVStopa
            End Get
        End Property

        Public ReadOnly Property PDVIznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVIznos
            End Get
        End Property

        Public ReadOnly Property AmbalazaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmbalaza
            End Get
        End Property

        Public ReadOnly Property MPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPC
            End Get
        End Property

        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property

        Public ReadOnly Property NCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNC
            End Get
        End Property

        ''' <summary>
        ''' Returns the UdioJMJ column field.
        ''' </summary>
        Public ReadOnly Property UdioJMJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUdioJMJ
            End Get
        End Property

        ''' <summary>
        ''' Returns the PDVID column field.
        ''' </summary>
        Public ReadOnly Property PDVIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDVID
            End Get
        End Property

        ''' <summary>
        ''' A typed event whose handler receives an InventuraUGORowChangeEvent carrying an
        ''' InventuraUGORow.
        ''' </summary>
        Public Event InventuraUGORowChanging As InventuraUGORowChangeEventHandler

        Public Event InventuraUGORowChanged As InventuraUGORowChangeEventHandler

        ''' <summary>
        ''' InventuraUGORowDeleting and InventuraUGORowDeleted use the same delegate as the change
        ''' events.
        ''' </summary>
        Public Event InventuraUGORowDeleting As InventuraUGORowChangeEventHandler

        Public Event InventuraUGORowDeleted As InventuraUGORowChangeEventHandler
    End Class

    Partial Public Class InventuraUGORow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The owning table, held already cast to InventuraUGODataTable.
        ''' </summary>
        Private tableInventuraUGO As InventuraUGODataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast throws an InvalidCastException for a table of another class.
            Me.tableInventuraUGO = CType(Me.Table,InventuraUGODataTable)
        End Sub
    End Class

    Partial Public Class MenuDesignerRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The MenuDesigner table of this row, stored typed.
        ''' </summary>
        Private tableMenuDesigner As MenuDesignerDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws for a builder whose table is not a MenuDesignerDataTable.
            Me.tableMenuDesigner = CType(Me.Table,MenuDesignerDataTable)
        End Sub
    End Class

    Partial Public Class PristigliCjenikRow


        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Keeps the row's table as a PristigliCjenikDataTable, throwing if it is of another
            ' class.
            Me.tablePristigliCjenik = CType(Me.Table,PristigliCjenikDataTable)
        End Sub
    End Class

    Partial Public Class PregledPoNaplMjestuDataTable


        ''' <summary>
        ''' Builds a table named PregledPoNaplMjestu with eight columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "PregledPoNaplMjestu"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new PregledPoNaplMjestu table without columns. A
        ''' source with no DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns BrRacuna, a String column at ordinal 0.
        ''' </summary>
        Public ReadOnly Property BrRacunaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrRacuna
            End Get
        End Property

        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property

        ''' <summary>
        ''' Returns DatumRacuna, the second of three Date columns.
        ''' </summary>
        Public ReadOnly Property DatumRacunaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatumRacuna
            End Get
        End Property

        ''' <summary>
        ''' Returns Sat, typed Date like Datum and DatumRacuna, so it stores a full DateTime, not a
        ''' time of day alone.
        ''' </summary>
        Public ReadOnly Property SatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSat
            End Get
        End Property

        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property

        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property

        ''' <summary>
        ''' Returns ZKI, a String column at ordinal 6.
        ''' </summary>
        Public ReadOnly Property ZKIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZKI
            End Get
        End Property

        ''' <summary>
        ''' Returns JIR, a String column added last, at ordinal 7.
        ''' </summary>
        Public ReadOnly Property JIRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJIR
            End Get
        End Property

        ''' <summary>
        ''' Binds the eight fields by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnBrRacuna = MyBase.Columns("BrRacuna")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnDatumRacuna = MyBase.Columns("DatumRacuna")
            Me.columnSat = MyBase.Columns("Sat")
            Me.columnNaziv = MyBase.Columns("Naziv")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnZKI = MyBase.Columns("ZKI")
            Me.columnJIR = MyBase.Columns("JIR")
        End Sub

        ''' <summary>
        ''' Adds eight columns: BrRacuna as String, then three Date columns (Datum, DatumRacuna and
        ''' Sat), then Naziv as String, Iznos as Decimal, and ZKI and JIR as String. BrRacuna is
        ''' String, so "10" sorts before "9".
        ''' </summary>
        Private Sub InitClass()
            Me.columnBrRacuna = New Global.System.Data.DataColumn("BrRacuna", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrRacuna)
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
            Me.columnDatumRacuna = New Global.System.Data.DataColumn("DatumRacuna", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatumRacuna)
            ' Sat is Date. A value read back holds a date part as well as the time, so code
            ' showing only the time must format it.
            Me.columnSat = New Global.System.Data.DataColumn("Sat", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSat)
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            Me.columnZKI = New Global.System.Data.DataColumn("ZKI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZKI)
            Me.columnJIR = New Global.System.Data.DataColumn("JIR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJIR)
        End Sub

        ''' <summary>
        ''' Returns an empty PregledPoNaplMjestu copy with its fields rebound.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PregledPoNaplMjestuDataTable = CType(MyBase.Clone,PregledPoNaplMjestuDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new PregledPoNaplMjestuDataTable with its eight columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PregledPoNaplMjestuDataTable()
        End Function

        ''' <summary>
        ''' Each row is made as a PregledPoNaplMjestuRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PregledPoNaplMjestuRow(builder)
        End Function

        ''' <summary>
        ''' The element type for arrays of this table's rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PregledPoNaplMjestuRow)
        End Function
    End Class

    Partial Public Class PregledObracunaBlagajneDataTable
        Inherits Global.System.Data.TypedTableBase(Of PregledObracunaBlagajneRow)

        ''' <summary>
        ''' The 18 column fields of PregledObracunaBlagajne.
        ''' </summary>
        Private columnZ As Global.System.Data.DataColumn
        Private columnOsnPDV0 As Global.System.Data.DataColumn
        Private columnPDV0 As Global.System.Data.DataColumn
        Private columnOsnPP0 As Global.System.Data.DataColumn
        Private columnPP0 As Global.System.Data.DataColumn
        Private columnOsnPDV As Global.System.Data.DataColumn
        Private columnPDV As Global.System.Data.DataColumn
        Private columnOsnPP As Global.System.Data.DataColumn
        Private columnPP As Global.System.Data.DataColumn
        Private columnIznos As Global.System.Data.DataColumn
        Private columnDatum As Global.System.Data.DataColumn
        Private columnOsnPDV23 As Global.System.Data.DataColumn
        Private columnPDV23 As Global.System.Data.DataColumn
        Private columnBezPoreza As Global.System.Data.DataColumn
        Private columnVirman As Global.System.Data.DataColumn
        Private columnOsnPDV10 As Global.System.Data.DataColumn
        Private columnPDV10 As Global.System.Data.DataColumn
        Private columnOsnPDV25 As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named PregledObracunaBlagajne with its 18 columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "PregledObracunaBlagajne"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new PregledObracunaBlagajne table without
        ''' columns. A source with no DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns the Z column, typed Long at ordinal 0.
        ''' </summary>
        Public ReadOnly Property ZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZ
            End Get
        End Property

        ''' <summary>
        ''' Returns OsnPDV0, the first of 16 Decimal columns.
        ''' </summary>
        Public ReadOnly Property OsnPDV0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOsnPDV0
            End Get
        End Property

        Public ReadOnly Property PDV0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDV0
            End Get
        End Property

        Public ReadOnly Property OsnPP0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOsnPP0
            End Get
        End Property

        Public ReadOnly Property PP0Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPP0
            End Get
        End Property

        ''' <summary>
        ''' Returns OsnPDV, a Decimal column at ordinal 5.
        ''' </summary>
        Public ReadOnly Property OsnPDVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOsnPDV
            End Get
        End Property

        Public ReadOnly Property PDVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDV
            End Get
        End Property

        Public ReadOnly Property OsnPPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOsnPP
            End Get
        End Property

        Public ReadOnly Property PPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPP
            End Get
        End Property

        ''' <summary>
        ''' Returns Iznos, a Decimal column at ordinal 9.
        ''' </summary>
        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property

        ''' <summary>
        ''' Returns Datum, the only Date column of this table, at ordinal 10.
        ''' </summary>
        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property

        Public ReadOnly Property OsnPDV23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOsnPDV23
            End Get
        End Property

        Public ReadOnly Property PDV23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDV23
            End Get
        End Property

        Public ReadOnly Property BezPorezaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBezPoreza
            End Get
        End Property

        ''' <summary>
        ''' Returns Virman, a Decimal column at ordinal 14.
        ''' </summary>
        Public ReadOnly Property VirmanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVirman
            End Get
        End Property

        Public ReadOnly Property OsnPDV10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOsnPDV10
            End Get
        End Property

        Public ReadOnly Property PDV10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDV10
            End Get
        End Property

        ''' <summary>
        ''' Returns OsnPDV25, the last column at ordinal 17.
        ''' </summary>
        Public ReadOnly Property OsnPDV25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOsnPDV25
            End Get
        End Property

        ''' <summary>
        ''' Binds the 18 fields by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnZ = MyBase.Columns("Z")
            Me.columnOsnPDV0 = MyBase.Columns("OsnPDV0")
            Me.columnPDV0 = MyBase.Columns("PDV0")
            Me.columnOsnPP0 = MyBase.Columns("OsnPP0")
            Me.columnPP0 = MyBase.Columns("PP0")
            Me.columnOsnPDV = MyBase.Columns("OsnPDV")
            Me.columnPDV = MyBase.Columns("PDV")
            Me.columnOsnPP = MyBase.Columns("OsnPP")
            Me.columnPP = MyBase.Columns("PP")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnOsnPDV23 = MyBase.Columns("OsnPDV23")
            Me.columnPDV23 = MyBase.Columns("PDV23")
            Me.columnBezPoreza = MyBase.Columns("BezPoreza")
            Me.columnVirman = MyBase.Columns("Virman")
            Me.columnOsnPDV10 = MyBase.Columns("OsnPDV10")
            Me.columnPDV10 = MyBase.Columns("PDV10")
            Me.columnOsnPDV25 = MyBase.Columns("OsnPDV25")
        End Sub

        ''' <summary>
        ''' Adds 18 columns: Z as Long, 16 Decimal columns, and Datum as Date at ordinal 10. Every
        ''' column converts assigned values to its type.
        ''' </summary>
        Private Sub InitClass()
            ' Z is Long at ordinal 0.
            Me.columnZ = New Global.System.Data.DataColumn("Z", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ)
            Me.columnOsnPDV0 = New Global.System.Data.DataColumn("OsnPDV0", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOsnPDV0)
            Me.columnPDV0 = New Global.System.Data.DataColumn("PDV0", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDV0)
            Me.columnOsnPP0 = New Global.System.Data.DataColumn("OsnPP0", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOsnPP0)
            Me.columnPP0 = New Global.System.Data.DataColumn("PP0", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPP0)
            ' OsnPDV, PDV, OsnPP and PP repeat the pattern of the zero-suffixed columns before
            ' them, at ordinals 5 to 8.
            Me.columnOsnPDV = New Global.System.Data.DataColumn("OsnPDV", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOsnPDV)
            Me.columnPDV = New Global.System.Data.DataColumn("PDV", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDV)
            Me.columnOsnPP = New Global.System.Data.DataColumn("OsnPP", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOsnPP)
            Me.columnPP = New Global.System.Data.DataColumn("PP", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPP)
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            ' Datum sits between Iznos and OsnPDV23, so the Decimal columns after it start at
            ' ordinal 11.
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
            Me.columnOsnPDV23 = New Global.System.Data.DataColumn("OsnPDV23", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOsnPDV23)
            Me.columnPDV23 = New Global.System.Data.DataColumn("PDV23", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDV23)
            Me.columnBezPoreza = New Global.System.Data.DataColumn("BezPoreza", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBezPoreza)
            Me.columnVirman = New Global.System.Data.DataColumn("Virman", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVirman)
            Me.columnOsnPDV10 = New Global.System.Data.DataColumn("OsnPDV10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOsnPDV10)
            Me.columnPDV10 = New Global.System.Data.DataColumn("PDV10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDV10)
            ' OsnPDV25 is the last column, at ordinal 17.
            Me.columnOsnPDV25 = New Global.System.Data.DataColumn("OsnPDV25", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOsnPDV25)
        End Sub

        ''' <summary>
        ''' Returns an empty PregledObracunaBlagajne copy with its 18 fields rebound.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PregledObracunaBlagajneDataTable = CType(MyBase.Clone,PregledObracunaBlagajneDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new PregledObracunaBlagajneDataTable with its columns built.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PregledObracunaBlagajneDataTable()
        End Function

        ''' <summary>
        ''' Each row is a PregledObracunaBlagajneRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PregledObracunaBlagajneRow(builder)
        End Function

        ''' <summary>
        ''' The element type for arrays of this table's rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PregledObracunaBlagajneRow)
        End Function
    End Class

    Partial Public Class FinPregled2DataTable


        ''' <summary>
        ''' Builds a table named FinPregled2, whose InitClass runs between BeginInit and EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "FinPregled2"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new FinPregled2 table with no columns. A source
        ''' with no DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns the Datum column field.
        ''' </summary>
        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property

        ''' <summary>
        ''' Returns the Popust column field.
        ''' </summary>
        Public ReadOnly Property PopustColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPopust
            End Get
        End Property

        ''' <summary>
        ''' A typed event whose handler receives a FinPregled2RowChangeEvent carrying a
        ''' FinPregled2Row.
        ''' </summary>
        Public Event FinPregled2RowChanging As FinPregled2RowChangeEventHandler
    End Class

    Partial Public Class FinPregled2Row
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The FinPregled2 table of this row, stored typed.
        ''' </summary>
        Private tableFinPregled2 As FinPregled2DataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws an InvalidCastException for a builder from a table of another class.
            Me.tableFinPregled2 = CType(Me.Table,FinPregled2DataTable)
        End Sub
    End Class

    Partial Public Class PregledKonzumacijaRow


        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Keeps the row's table as a PregledKonzumacijaDataTable, throwing if it is of another
            ' class.
            Me.tablePregledKonzumacija = CType(Me.Table,PregledKonzumacijaDataTable)
        End Sub
    End Class

    Partial Public Class DeklaIzKalk2DataTable


        ''' <summary>
        ''' Returns the NazivArtikla column, a String at ordinal 0.
        ''' </summary>
        Public ReadOnly Property NazivArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazivArtikla
            End Get
        End Property

        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property

        ''' <summary>
        ''' Returns Proizvodjac, a String column.
        ''' </summary>
        Public ReadOnly Property ProizvodjacColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProizvodjac
            End Get
        End Property

        Public ReadOnly Property PorijekloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPorijeklo
            End Get
        End Property

        ''' <summary>
        ''' Returns Uvoznik, a String column added last, at ordinal 4.
        ''' </summary>
        Public ReadOnly Property UvoznikColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUvoznik
            End Get
        End Property

        ''' <summary>
        ''' Binds the five fields by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnNazivArtikla = MyBase.Columns("NazivArtikla")
            Me.columnEAN = MyBase.Columns("EAN")
            Me.columnProizvodjac = MyBase.Columns("Proizvodjac")
            Me.columnPorijeklo = MyBase.Columns("Porijeklo")
            Me.columnUvoznik = MyBase.Columns("Uvoznik")
        End Sub

        ''' <summary>
        ''' Adds five String columns: NazivArtikla, EAN, Proizvodjac, Porijeklo and Uvoznik. None
        ''' converts values, and all accept DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnNazivArtikla = New Global.System.Data.DataColumn("NazivArtikla", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazivArtikla)
            Me.columnEAN = New Global.System.Data.DataColumn("EAN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAN)
            Me.columnProizvodjac = New Global.System.Data.DataColumn("Proizvodjac", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProizvodjac)
            Me.columnPorijeklo = New Global.System.Data.DataColumn("Porijeklo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPorijeklo)
            Me.columnUvoznik = New Global.System.Data.DataColumn("Uvoznik", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUvoznik)
        End Sub

        ''' <summary>
        ''' Returns an empty DeklaIzKalk2 copy with its five fields rebound.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DeklaIzKalk2DataTable = CType(MyBase.Clone,DeklaIzKalk2DataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new DeklaIzKalk2DataTable with its five columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DeklaIzKalk2DataTable()
        End Function

        ''' <summary>
        ''' Each row is a DeklaIzKalk2Row.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DeklaIzKalk2Row(builder)
        End Function

        ''' <summary>
        ''' The element type for arrays of DeklaIzKalk2 rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DeklaIzKalk2Row)
        End Function
    End Class

    Partial Public Class EANDataTable

        ''' <summary>
        ''' The three column fields of the EAN table.
        ''' </summary>
        Private columnEAN As Global.System.Data.DataColumn
        Private columnIDArtikla As Global.System.Data.DataColumn
        Private columnGlavniEAN As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named EAN with three columns. A table named EAN and a column named EAN
        ''' can coexist, since table and column names are kept in separate collections.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "EAN"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new EAN table without columns. A source with no
        ''' DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns the EAN column, a String at ordinal 0.
        ''' </summary>
        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property

        ''' <summary>
        ''' Returns IDArtikla, a Long column at ordinal 1.
        ''' </summary>
        Public ReadOnly Property IDArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArtikla
            End Get
        End Property

        ''' <summary>
        ''' Returns GlavniEAN, the Boolean column at ordinal 2.
        ''' </summary>
        Public ReadOnly Property GlavniEANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGlavniEAN
            End Get
        End Property

        ''' <summary>
        ''' A typed event whose handler receives an EANRowChangeEvent with the row already typed as
        ''' EANRow.
        ''' </summary>
        Public Event EANRowDeleting As EANRowChangeEventHandler

        ''' <summary>
        ''' Shares the EANRowChangeEventHandler signature with EANRowDeleting.
        ''' </summary>
        Public Event EANRowDeleted As EANRowChangeEventHandler

        ''' <summary>
        ''' Binds the three fields by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnEAN = MyBase.Columns("EAN")
            Me.columnIDArtikla = MyBase.Columns("IDArtikla")
            Me.columnGlavniEAN = MyBase.Columns("GlavniEAN")
        End Sub

        ''' <summary>
        ''' Adds EAN as String, IDArtikla as Long and GlavniEAN as Boolean, in that order.
        ''' </summary>
        Private Sub InitClass()
            Me.columnEAN = New Global.System.Data.DataColumn("EAN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAN)
            Me.columnIDArtikla = New Global.System.Data.DataColumn("IDArtikla", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArtikla)
            ' GlavniEAN has no default, so a new row holds DBNull, which a filter "GlavniEAN =
            ' True" does not match.
            Me.columnGlavniEAN = New Global.System.Data.DataColumn("GlavniEAN", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGlavniEAN)
        End Sub

        ''' <summary>
        ''' Returns an empty EAN copy with its three fields rebound.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As EANDataTable = CType(MyBase.Clone,EANDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new EANDataTable with its three columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New EANDataTable()
        End Function

        ''' <summary>
        ''' Each EAN row is an EANRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New EANRow(builder)
        End Function

        ''' <summary>
        ''' The element type for arrays of EAN rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(EANRow)
        End Function
    End Class

    Partial Public Class Faktura_PoreziDataTable


        ''' <summary>
        ''' Binds VrstaPoreza, Stopa, Osn and Izn by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnVrstaPoreza = MyBase.Columns("VrstaPoreza")
            Me.columnStopa = MyBase.Columns("Stopa")
            Me.columnOsn = MyBase.Columns("Osn")
            Me.columnIzn = MyBase.Columns("Izn")
        End Sub

        ''' <summary>
        ''' Adds four columns: VrstaPoreza as Integer and then Stopa, Osn and Izn as Decimal.
        ''' </summary>
        Private Sub InitClass()
            Me.columnVrstaPoreza = New Global.System.Data.DataColumn("VrstaPoreza", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVrstaPoreza)
            Me.columnStopa = New Global.System.Data.DataColumn("Stopa", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStopa)
            ' Osn and Izn are Decimal, so a product of Osn and Stopa computed from them stays
            ' exact: 200.00 × 0.13 gives 26.0000.
            Me.columnOsn = New Global.System.Data.DataColumn("Osn", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOsn)
            Me.columnIzn = New Global.System.Data.DataColumn("Izn", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn)
        End Sub

        ''' <summary>
        ''' Returns an empty Faktura_Porezi copy with its four fields rebound.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Faktura_PoreziDataTable = CType(MyBase.Clone,Faktura_PoreziDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new Faktura_PoreziDataTable for the base Clone and Copy.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Faktura_PoreziDataTable()
        End Function

        ''' <summary>
        ''' Each row is a Faktura_PoreziRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Faktura_PoreziRow(builder)
        End Function

        ''' <summary>
        ''' The element type for arrays of Faktura_Porezi rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Faktura_PoreziRow)
        End Function
    End Class

    Partial Public Class KalkulacijeDataTable

        ''' <summary>
        ''' The 33 column fields of Kalkulacije: the 28 of KalkulacijeGrid, in the same order, plus
        ''' Kolicina, EAN, Sifra, ZavisniTrosak and NazivJMJ.
        ''' </summary>
        Private columnID As Global.System.Data.DataColumn
        Private columnRB As Global.System.Data.DataColumn
        Private columnIDArtikla As Global.System.Data.DataColumn
        Private columnNaziv As Global.System.Data.DataColumn
        Private columnZadnjaCijena As Global.System.Data.DataColumn
        Private columnFakturnaCijena As Global.System.Data.DataColumn
        Private columnRbtZbroj As Global.System.Data.DataColumn
        Private columnRbtOsnovni_P As Global.System.Data.DataColumn
        Private columnRbtOsnovni_KN As Global.System.Data.DataColumn
        Private columnRbtDodatni1_P As Global.System.Data.DataColumn
        Private columnRbtDodatni1_KN As Global.System.Data.DataColumn
        Private columnRbtDodatni2_P As Global.System.Data.DataColumn
        Private columnRbtDodatni2_KN As Global.System.Data.DataColumn
        Private columnRbtDodatni3_P As Global.System.Data.DataColumn
        Private columnRbtDodatni3_KN As Global.System.Data.DataColumn
        Private columnRbtDodatni4_P As Global.System.Data.DataColumn
        Private columnRbtDodatni4_KN As Global.System.Data.DataColumn
        Private columnRbtDodatni5_P As Global.System.Data.DataColumn
        Private columnRbtDodatni5_KN As Global.System.Data.DataColumn
        Private columnUkupniRabat_P As Global.System.Data.DataColumn
        Private columnUkupniRabat_KN As Global.System.Data.DataColumn
        Private columnNC As Global.System.Data.DataColumn
        Private columnMarza_P As Global.System.Data.DataColumn
        Private columnMarza_KN As Global.System.Data.DataColumn
        Private columnPDV_P As Global.System.Data.DataColumn
        Private columnPDV_KN As Global.System.Data.DataColumn
        Private columnAmbalaza As Global.System.Data.DataColumn
        Private columnMPC As Global.System.Data.DataColumn
        Private columnKolicina As Global.System.Data.DataColumn
        Private columnEAN As Global.System.Data.DataColumn
        Private columnSifra As Global.System.Data.DataColumn
        Private columnZavisniTrosak As Global.System.Data.DataColumn
        Private columnNazivJMJ As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a table named Kalkulacije, whose InitClass runs between BeginInit and EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Kalkulacije and KalkulacijeGrid are separate tables under separate names, both added
            ' by the DataSet's InitClass.
            Me.TableName = "Kalkulacije"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new Kalkulacije table with no columns. A source
        ''' with no DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns the ID column field.
        ''' </summary>
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        Public ReadOnly Property RBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRB
            End Get
        End Property

        Public ReadOnly Property IDArtiklaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArtikla
            End Get
        End Property

        Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNaziv
            End Get
        End Property

        Public ReadOnly Property ZadnjaCijenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZadnjaCijena
            End Get
        End Property

        Public ReadOnly Property FakturnaCijenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFakturnaCijena
            End Get
        End Property

        ''' <summary>
        ''' Returns the RbtZbroj column field.
        ''' </summary>
        Public ReadOnly Property RbtZbrojColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtZbroj
            End Get
        End Property

        Public ReadOnly Property RbtOsnovni_PColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtOsnovni_P
            End Get
        End Property

        Public ReadOnly Property RbtOsnovni_KNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtOsnovni_KN
            End Get
        End Property

        Public ReadOnly Property RbtDodatni1_PColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni1_P
            End Get
        End Property

        Public ReadOnly Property RbtDodatni1_KNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni1_KN
            End Get
        End Property

        Public ReadOnly Property RbtDodatni2_PColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni2_P
            End Get
        End Property

        Public ReadOnly Property RbtDodatni2_KNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni2_KN
            End Get
        End Property

        Public ReadOnly Property RbtDodatni3_PColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni3_P
            End Get
        End Property

        Public ReadOnly Property RbtDodatni3_KNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni3_KN
            End Get
        End Property

        Public ReadOnly Property RbtDodatni4_PColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni4_P
            End Get
        End Property

        Public ReadOnly Property RbtDodatni4_KNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbtDodatni4_KN
            End Get
        End Property

        Public ReadOnly Property NCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNC
            End Get
        End Property

        Public ReadOnly Property AmbalazaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmbalaza
            End Get
        End Property

        Public ReadOnly Property MPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMPC
            End Get
        End Property

        ''' <summary>
        ''' Returns the Kolicina column field, one of the five fields that KalkulacijeGrid lacks.
        ''' </summary>
        Public ReadOnly Property KolicinaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicina
            End Get
        End Property

        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property

        Public ReadOnly Property SifraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra
            End Get
        End Property

        ''' <summary>
        ''' Returns the ZavisniTrosak column field.
        ''' </summary>
        Public ReadOnly Property ZavisniTrosakColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZavisniTrosak
            End Get
        End Property

        ''' <summary>
        ''' Returns the NazivJMJ column field, the last of the 33.
        ''' </summary>
        Public ReadOnly Property NazivJMJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazivJMJ
            End Get
        End Property
    End Class

    Partial Public Class PregledUskladjenjaZalihaDataTable


        ''' <summary>
        ''' Returns Razlika, a Decimal column at ordinal 9.
        ''' </summary>
        Public ReadOnly Property RazlikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRazlika
            End Get
        End Property

        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property

        ''' <summary>
        ''' Returns Datum, the Date column added last, at ordinal 11.
        ''' </summary>
        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property

        ''' <summary>
        ''' Binds the 12 fields by name after a Clone.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMT = MyBase.Columns("MT")
            Me.columnNazivMT = MyBase.Columns("NazivMT")
            Me.columnGodina = MyBase.Columns("Godina")
            Me.columnBroj = MyBase.Columns("Broj")
            Me.columnIDArtikla = MyBase.Columns("IDArtikla")
            Me.columnNaziv = MyBase.Columns("Naziv")
            Me.columnKolicinaPrije = MyBase.Columns("KolicinaPrije")
            Me.columnKolicinaPoslije = MyBase.Columns("KolicinaPoslije")
            Me.columnNC = MyBase.Columns("NC")
            Me.columnRazlika = MyBase.Columns("Razlika")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnDatum = MyBase.Columns("Datum")
        End Sub

        ''' <summary>
        ''' Adds 12 columns: MT and Godina as Integer, NazivMT and Naziv as String, Broj and
        ''' IDArtikla as Long, five Decimal columns, and Datum as Date.
        ''' </summary>
        Private Sub InitClass()
            Me.columnMT = New Global.System.Data.DataColumn("MT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMT)
            Me.columnNazivMT = New Global.System.Data.DataColumn("NazivMT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazivMT)
            ' Godina is Integer here, whereas KalkulacijeArtikla types its Godina as Short. A
            ' value copied from there widens without loss.
            Me.columnGodina = New Global.System.Data.DataColumn("Godina", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodina)
            Me.columnBroj = New Global.System.Data.DataColumn("Broj", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBroj)
            Me.columnIDArtikla = New Global.System.Data.DataColumn("IDArtikla", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArtikla)
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
            Me.columnKolicinaPrije = New Global.System.Data.DataColumn("KolicinaPrije", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKolicinaPrije)
            Me.columnKolicinaPoslije = New Global.System.Data.DataColumn("KolicinaPoslije", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKolicinaPoslije)
            Me.columnNC = New Global.System.Data.DataColumn("NC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNC)
            ' Razlika is Decimal. A value such as KolicinaPoslije − KolicinaPrije computed
            ' elsewhere fits it exactly.
            Me.columnRazlika = New Global.System.Data.DataColumn("Razlika", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRazlika)
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
        End Sub

        ''' <summary>
        ''' Returns an empty PregledUskladjenjaZaliha copy with its 12 fields rebound.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PregledUskladjenjaZalihaDataTable = CType(MyBase.Clone,PregledUskladjenjaZalihaDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new PregledUskladjenjaZalihaDataTable with its columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PregledUskladjenjaZalihaDataTable()
        End Function

        ''' <summary>
        ''' Each row is a PregledUskladjenjaZalihaRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PregledUskladjenjaZalihaRow(builder)
        End Function

        ''' <summary>
        ''' The element type for arrays of this table's rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PregledUskladjenjaZalihaRow)
        End Function
    End Class

    Partial Public Class PregledVirmanaDataTable


        ''' <summary>
        ''' Builds a table named PregledVirmana, whose InitClass runs between BeginInit and EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "PregledVirmana"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new PregledVirmana table with no columns. A
        ''' source with no DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' Returns the ID column field.
        ''' </summary>
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        Public ReadOnly Property NazivTvrtkeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazivTvrtke
            End Get
        End Property

        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property

        Public ReadOnly Property MTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMT
            End Get
        End Property

        Public ReadOnly Property KasaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKasa
            End Get
        End Property

        ''' <summary>
        ''' Returns the BrojR1 column field.
        ''' </summary>
        Public ReadOnly Property BrojR1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrojR1
            End Get
        End Property

        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property

        ''' <summary>
        ''' Returns the Fakturirano column field.
        ''' </summary>
        Public ReadOnly Property FakturiranoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFakturirano
            End Get
        End Property

        ''' <summary>
        ''' A typed event whose handler receives a PregledVirmanaRowChangeEvent carrying a
        ''' PregledVirmanaRow.
        ''' </summary>
        Public Event PregledVirmanaRowChanging As PregledVirmanaRowChangeEventHandler

        Public Event PregledVirmanaRowChanged As PregledVirmanaRowChangeEventHandler

        ''' <summary>
        ''' PregledVirmanaRowDeleting and PregledVirmanaRowDeleted use the same delegate as the
        ''' change events.
        ''' </summary>
        Public Event PregledVirmanaRowDeleting As PregledVirmanaRowChangeEventHandler

        Public Event PregledVirmanaRowDeleted As PregledVirmanaRowChangeEventHandler

        ''' <summary>
        ''' Returns an empty PregledVirmana copy, then rebinds its column fields with InitVars.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PregledVirmanaDataTable = CType(MyBase.Clone,PregledVirmanaDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new PregledVirmanaDataTable for the base Clone and Copy.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PregledVirmanaDataTable()
        End Function
    End Class

    Partial Public Class KalkulacijaNormativaRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The KalkulacijaNormativa table of this row, stored typed.
        ''' </summary>
        Private tableKalkulacijaNormativa As KalkulacijaNormativaDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws an InvalidCastException for a table of another class.
            Me.tableKalkulacijaNormativa = CType(Me.Table,KalkulacijaNormativaDataTable)
        End Sub
    End Class

    Partial Public Class DnevnaPonudaDataTable
        Inherits Global.System.Data.TypedTableBase(Of DnevnaPonudaRow)


        ''' <summary>
        ''' Builds a table named DnevnaPonuda. Its InitClass adds no columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "DnevnaPonuda"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new DnevnaPonuda table. A source with no DataSet
        ''' throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' No fields to rebind after a Clone.
        ''' </summary>
        Friend Sub InitVars()
        End Sub

        ''' <summary>
        ''' Adds no columns.
        ''' </summary>
        Private Sub InitClass()
        End Sub

        ''' <summary>
        ''' The copy has whatever columns DnevnaPonuda holds when Clone is called.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DnevnaPonudaDataTable = CType(MyBase.Clone,DnevnaPonudaDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new, column-less DnevnaPonudaDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DnevnaPonudaDataTable()
        End Function

        ''' <summary>
        ''' Each row is a DnevnaPonudaRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DnevnaPonudaRow(builder)
        End Function

        ''' <summary>
        ''' The element type for arrays of DnevnaPonuda rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DnevnaPonudaRow)
        End Function
    End Class

    Partial Public Class DnevnaPonudaRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The owning table, cast once when the row is made.
        ''' </summary>
        Private tableDnevnaPonuda As DnevnaPonudaDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws for a builder whose table is not a DnevnaPonudaDataTable.
            Me.tableDnevnaPonuda = CType(Me.Table,DnevnaPonudaDataTable)
        End Sub
    End Class

    Partial Public Class ArtikliRazlikeDataTable
        Inherits Global.System.Data.TypedTableBase(Of ArtikliRazlikeRow)


        ''' <summary>
        ''' Builds a table named ArtikliRazlike. Its InitClass adds no columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "ArtikliRazlike"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new ArtikliRazlike table. A source with no
        ''' DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' No fields to rebind.
        ''' </summary>
        Friend Sub InitVars()
        End Sub

        ''' <summary>
        ''' Adds no columns.
        ''' </summary>
        Private Sub InitClass()
        End Sub

        ''' <summary>
        ''' Returns a copy of the columns the table has at the time of the call.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ArtikliRazlikeDataTable = CType(MyBase.Clone,ArtikliRazlikeDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new ArtikliRazlikeDataTable with no columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ArtikliRazlikeDataTable()
        End Function

        ''' <summary>
        ''' Each row is an ArtikliRazlikeRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ArtikliRazlikeRow(builder)
        End Function

        ''' <summary>
        ''' The element type for arrays of ArtikliRazlike rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ArtikliRazlikeRow)
        End Function
    End Class

    Partial Public Class ArtikliRazlikeRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The owning ArtikliRazlike table, stored typed.
        ''' </summary>
        Private tableArtikliRazlike As ArtikliRazlikeDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws an InvalidCastException for a table of another class.
            Me.tableArtikliRazlike = CType(Me.Table,ArtikliRazlikeDataTable)
        End Sub
    End Class

    Partial Public Class TMPNoviArtikliDataTable
        Inherits Global.System.Data.TypedTableBase(Of TMPNoviArtikliRow)


        ''' <summary>
        ''' Builds a table named TMPNoviArtikli. Its InitClass adds no columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "TMPNoviArtikli"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new TMPNoviArtikli table. A source with no
        ''' DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' No fields to rebind.
        ''' </summary>
        Friend Sub InitVars()
        End Sub

        ''' <summary>
        ''' Adds no columns.
        ''' </summary>
        Private Sub InitClass()
        End Sub

        ''' <summary>
        ''' The copy carries the table's current columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TMPNoviArtikliDataTable = CType(MyBase.Clone,TMPNoviArtikliDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new TMPNoviArtikliDataTable with no columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TMPNoviArtikliDataTable()
        End Function

        ''' <summary>
        ''' Each row is a TMPNoviArtikliRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TMPNoviArtikliRow(builder)
        End Function

        ''' <summary>
        ''' The element type for arrays of TMPNoviArtikli rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TMPNoviArtikliRow)
        End Function
    End Class

    Partial Public Class TMPNoviArtikliRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The owning TMPNoviArtikli table, stored typed.
        ''' </summary>
        Private tableTMPNoviArtikli As TMPNoviArtikliDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws for a builder from a table of another class.
            Me.tableTMPNoviArtikli = CType(Me.Table,TMPNoviArtikliDataTable)
        End Sub
    End Class

    Partial Public Class KalkulacijeProizvDataTable


        ''' <summary>
        ''' Builds a table named KalkulacijeProizv. Its InitClass adds no columns.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "KalkulacijeProizv"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies another table's settings into a new KalkulacijeProizv table. A source with no
        ''' DataSet throws a NullReferenceException.
        ''' </summary>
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

        ''' <summary>
        ''' No fields to rebind.
        ''' </summary>
        Friend Sub InitVars()
        End Sub

        ''' <summary>
        ''' Adds no columns.
        ''' </summary>
        Private Sub InitClass()
        End Sub

        ''' <summary>
        ''' The copy carries the table's current columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As KalkulacijeProizvDataTable = CType(MyBase.Clone,KalkulacijeProizvDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' Returns a new KalkulacijeProizvDataTable with no columns.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New KalkulacijeProizvDataTable()
        End Function

        ''' <summary>
        ''' Each row is a KalkulacijeProizvRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New KalkulacijeProizvRow(builder)
        End Function

        ''' <summary>
        ''' The element type for arrays of KalkulacijeProizv rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(KalkulacijeProizvRow)
        End Function
    End Class

    Partial Public Class KalkulacijeProizvRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The owning KalkulacijeProizv table, stored typed.
        ''' </summary>
        Private tableKalkulacijeProizv As KalkulacijeProizvDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws an InvalidCastException for a table of another class.
            Me.tableKalkulacijeProizv = CType(Me.Table,KalkulacijeProizvDataTable)
        End Sub
    End Class

    Partial Public Class OtpremnicaRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The Otpremnica table of this row, stored typed.
        ''' </summary>
        Private tableOtpremnica As OtpremnicaDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws for a builder whose table is not an OtpremnicaDataTable.
            Me.tableOtpremnica = CType(Me.Table,OtpremnicaDataTable)
        End Sub
    End Class

    Partial Public Class GrafRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The Graf table of this row, stored typed.
        ''' </summary>
        Private tableGraf As GrafDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Throws an InvalidCastException for a builder from a table of another class.
            Me.tableGraf = CType(Me.Table,GrafDataTable)
        End Sub
    End Class

    ''' <summary>
    ''' One delegate per typed row class, 50 in all, each taking the sender and that table's own
    ''' RowChangeEvent class. This one is the type of PrimkeGridDataTable's four row events, so
    ''' their handlers get a PrimkeGridRowChangeEvent.
    ''' </summary>
    Public Delegate Sub PrimkeGridRowChangeEventHandler(ByVal sender As Object, ByVal e As PrimkeGridRowChangeEvent)
    Public Delegate Sub MedjuSklRowChangeEventHandler(ByVal sender As Object, ByVal e As MedjuSklRowChangeEvent)
    Public Delegate Sub FinPregledRowChangeEventHandler(ByVal sender As Object, ByVal e As FinPregledRowChangeEvent)
    Public Delegate Sub NormativiRowChangeEventHandler(ByVal sender As Object, ByVal e As NormativiRowChangeEvent)
    Public Delegate Sub ProizvodnjaSRowChangeEventHandler(ByVal sender As Object, ByVal e As ProizvodnjaSRowChangeEvent)
    Public Delegate Sub PristigliPodaciRowChangeEventHandler(ByVal sender As Object, ByVal e As PristigliPodaciRowChangeEvent)
    ''' <summary>
    ''' The delegate of the four Fakture events declared above. A handler must take a
    ''' FaktureRowChangeEvent as its second parameter.
    ''' </summary>
    Public Delegate Sub FaktureRowChangeEventHandler(ByVal sender As Object, ByVal e As FaktureRowChangeEvent)
    Public Delegate Sub UlazniRacuniRowChangeEventHandler(ByVal sender As Object, ByVal e As UlazniRacuniRowChangeEvent)
    ''' <summary>
    ''' The type of the four PregledMS events declared in PregledMSDataTable.
    ''' </summary>
    Public Delegate Sub PregledMSRowChangeEventHandler(ByVal sender As Object, ByVal e As PregledMSRowChangeEvent)
    Public Delegate Sub PregledZalihaFinRowChangeEventHandler(ByVal sender As Object, ByVal e As PregledZalihaFinRowChangeEvent)
    Public Delegate Sub PregledFinDokumentiRowChangeEventHandler(ByVal sender As Object, ByVal e As PregledFinDokumentiRowChangeEvent)
    Public Delegate Sub PregledFinMPRZakljucenoRowChangeEventHandler(ByVal sender As Object, ByVal e As PregledFinMPRZakljucenoRowChangeEvent)
    Public Delegate Sub InventuraUskladjenjeRowChangeEventHandler(ByVal sender As Object, ByVal e As InventuraUskladjenjeRowChangeEvent)
    Public Delegate Sub InventuraPorezRowChangeEventHandler(ByVal sender As Object, ByVal e As InventuraPorezRowChangeEvent)
    Public Delegate Sub ArtikliRowChangeEventHandler(ByVal sender As Object, ByVal e As ArtikliRowChangeEvent)
    Public Delegate Sub PrimkeUGORowChangeEventHandler(ByVal sender As Object, ByVal e As PrimkeUGORowChangeEvent)
    Public Delegate Sub GrupeOpcijaGastroArtikalaRowChangeEventHandler(ByVal sender As Object, ByVal e As GrupeOpcijaGastroArtikalaRowChangeEvent)
    Public Delegate Sub OpcijeGastroArtikalaRowChangeEventHandler(ByVal sender As Object, ByVal e As OpcijeGastroArtikalaRowChangeEvent)
    Public Delegate Sub GrupeIdentifikatoraRowChangeEventHandler(ByVal sender As Object, ByVal e As GrupeIdentifikatoraRowChangeEvent)
    Public Delegate Sub IdentifikatoriRowChangeEventHandler(ByVal sender As Object, ByVal e As IdentifikatoriRowChangeEvent)
    Public Delegate Sub CjenikRowChangeEventHandler(ByVal sender As Object, ByVal e As CjenikRowChangeEvent)
    Public Delegate Sub BrivovikRowChangeEventHandler(ByVal sender As Object, ByVal e As BrivovikRowChangeEvent)
    Public Delegate Sub PorezPDVRowChangeEventHandler(ByVal sender As Object, ByVal e As PorezPDVRowChangeEvent)
    Public Delegate Sub PoreziPPRowChangeEventHandler(ByVal sender As Object, ByVal e As PoreziPPRowChangeEvent)
    Public Delegate Sub MTPPRowChangeEventHandler(ByVal sender As Object, ByVal e As MTPPRowChangeEvent)
    Public Delegate Sub MTRowChangeEventHandler(ByVal sender As Object, ByVal e As MTRowChangeEvent)
    Public Delegate Sub OperateriRowChangeEventHandler(ByVal sender As Object, ByVal e As OperateriRowChangeEvent)
    Public Delegate Sub VrstePlacanjaRowChangeEventHandler(ByVal sender As Object, ByVal e As VrstePlacanjaRowChangeEvent)
    Public Delegate Sub POSPrinteriRowChangeEventHandler(ByVal sender As Object, ByVal e As POSPrinteriRowChangeEvent)
    Public Delegate Sub JMJRowChangeEventHandler(ByVal sender As Object, ByVal e As JMJRowChangeEvent)
    Public Delegate Sub PregledRobnoRowChangeEventHandler(ByVal sender As Object, ByVal e As PregledRobnoRowChangeEvent)
    Public Delegate Sub OdjeliRowChangeEventHandler(ByVal sender As Object, ByVal e As OdjeliRowChangeEvent)
    Public Delegate Sub PovratUGORowChangeEventHandler(ByVal sender As Object, ByVal e As PovratUGORowChangeEvent)
    Public Delegate Sub OtpisUGORowChangeEventHandler(ByVal sender As Object, ByVal e As OtpisUGORowChangeEvent)
    Public Delegate Sub OtpisUGOProdajniArtikliRowChangeEventHandler(ByVal sender As Object, ByVal e As OtpisUGOProdajniArtikliRowChangeEvent)
    Public Delegate Sub NormativiProizvodnjaRowChangeEventHandler(ByVal sender As Object, ByVal e As NormativiProizvodnjaRowChangeEvent)
    ''' <summary>
    ''' The type of the four InventuraUGO events.
    ''' </summary>
    Public Delegate Sub InventuraUGORowChangeEventHandler(ByVal sender As Object, ByVal e As InventuraUGORowChangeEvent)
    Public Delegate Sub MenuDesignerRowChangeEventHandler(ByVal sender As Object, ByVal e As MenuDesignerRowChangeEvent)
    Public Delegate Sub PristigliCjenikRowChangeEventHandler(ByVal sender As Object, ByVal e As PristigliCjenikRowChangeEvent)
    ''' <summary>
    ''' The type of FinPregled2RowChanging.
    ''' </summary>
    Public Delegate Sub FinPregled2RowChangeEventHandler(ByVal sender As Object, ByVal e As FinPregled2RowChangeEvent)
    Public Delegate Sub PregledKonzumacijaRowChangeEventHandler(ByVal sender As Object, ByVal e As PregledKonzumacijaRowChangeEvent)
    Public Delegate Sub AdresarERowChangeEventHandler(ByVal sender As Object, ByVal e As AdresarERowChangeEvent)
    Public Delegate Sub DeklaIzKalk2RowChangeEventHandler(ByVal sender As Object, ByVal e As DeklaIzKalk2RowChangeEvent)
    ''' <summary>
    ''' The type of EANRowDeleting and EANRowDeleted.
    ''' </summary>
    Public Delegate Sub EANRowChangeEventHandler(ByVal sender As Object, ByVal e As EANRowChangeEvent)
    Public Delegate Sub PregledPoSatima1RowChangeEventHandler(ByVal sender As Object, ByVal e As PregledPoSatima1RowChangeEvent)
    Public Delegate Sub KalkulacijeRowChangeEventHandler(ByVal sender As Object, ByVal e As KalkulacijeRowChangeEvent)
    ''' <summary>
    ''' The type of the four PregledVirmana events.
    ''' </summary>
    Public Delegate Sub PregledVirmanaRowChangeEventHandler(ByVal sender As Object, ByVal e As PregledVirmanaRowChangeEvent)
    Public Delegate Sub KalkulacijaNormativaRowChangeEventHandler(ByVal sender As Object, ByVal e As KalkulacijaNormativaRowChangeEvent)
    Public Delegate Sub OtpremnicaRowChangeEventHandler(ByVal sender As Object, ByVal e As OtpremnicaRowChangeEvent)
    ''' <summary>
    ''' The last of the 50 delegates. Each one pairs with an event class of the same stem below.
    ''' </summary>
    Public Delegate Sub GrafRowChangeEventHandler(ByVal sender As Object, ByVal e As GrafRowChangeEvent)

    ''' <summary>
    ''' Event arguments that carry a PrimkeGridRow and the DataRowAction together. Both are fixed by
    ''' the constructor and exposed read-only, so a handler cannot replace them.
    ''' </summary>
    Public Class PrimkeGridRowChangeEvent
        Inherits Global.System.EventArgs

        ''' <summary>
        ''' Holds a reference to the row itself, not a copy, since DataRow is a class. A handler
        ''' that changes a value through Row changes the row in the table.
        ''' </summary>
        Private eventRow As PrimkeGridRow

        ''' <summary>
        ''' DataRowAction is a flags enumeration: Nothing is 0, Delete 1, Change 2, Rollback 4,
        ''' Commit 8, Add 16. A handler should compare with the named values rather than with
        ''' numbers.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction

        ''' <summary>
        ''' Stores both values as given, without checking them; a Nothing row is kept as Nothing.
        ''' </summary>
        Public Sub New(ByVal row As PrimkeGridRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' Returns the row typed as PrimkeGridRow, so the handler reads it without a cast.
        ''' </summary>
        Public ReadOnly Property Row() As PrimkeGridRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Returns the action exactly as given to the constructor.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The MedjuSkl counterpart: a MedjuSklRow together with its DataRowAction.
    ''' </summary>
    Public Class MedjuSklRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As MedjuSklRow

        Private eventAction As Global.System.Data.DataRowAction

        ''' <summary>
        ''' Takes the row and action and keeps them unchanged for the life of the event object.
        ''' </summary>
        Public Sub New(ByVal row As MedjuSklRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MedjuSklRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a FinPregledRow and its DataRowAction to handlers typed with
    ''' FinPregledRowChangeEventHandler.
    ''' </summary>
    Public Class FinPregledRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As FinPregledRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As FinPregledRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As FinPregledRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a NormativiRow and its DataRowAction.
    ''' </summary>
    Public Class NormativiRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As NormativiRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As NormativiRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As NormativiRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a ProizvodnjaSRow and its DataRowAction.
    ''' </summary>
    Public Class ProizvodnjaSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As ProizvodnjaSRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ProizvodnjaSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ProizvodnjaSRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a PristigliPodaciRow, the row class whose constructor appears above, together with
    ''' its DataRowAction.
    ''' </summary>
    Public Class PristigliPodaciRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PristigliPodaciRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PristigliPodaciRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PristigliPodaciRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The argument type of the four Fakture events, holding a FaktureRow and its action.
    ''' </summary>
    Public Class FaktureRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As FaktureRow

        Private eventAction As Global.System.Data.DataRowAction

        ''' <summary>
        ''' A row deleted through the DataTable's row-deleted event would arrive here with Action
        ''' Delete, value 1.
        ''' </summary>
        Public Sub New(ByVal row As FaktureRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As FaktureRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries an UlazniRacuniRow and its DataRowAction.
    ''' </summary>
    Public Class UlazniRacuniRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As UlazniRacuniRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As UlazniRacuniRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As UlazniRacuniRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The argument type of the four PregledMS events, holding a PregledMSRow and its action.
    ''' </summary>
    Public Class PregledMSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PregledMSRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PregledMSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PregledMSRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a PregledZalihaFinRow and its DataRowAction.
    ''' </summary>
    Public Class PregledZalihaFinRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PregledZalihaFinRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PregledZalihaFinRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PregledZalihaFinRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a PregledFinDokumentiRow and its DataRowAction.
    ''' </summary>
    Public Class PregledFinDokumentiRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PregledFinDokumentiRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PregledFinDokumentiRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PregledFinDokumentiRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a PregledFinMPRZakljucenoRow and its action.
    ''' </summary>
    Public Class PregledFinMPRZakljucenoRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PregledFinMPRZakljucenoRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PregledFinMPRZakljucenoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PregledFinMPRZakljucenoRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries an InventuraUskladjenjeRow and its action.
    ''' </summary>
    Public Class InventuraUskladjenjeRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As InventuraUskladjenjeRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As InventuraUskladjenjeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As InventuraUskladjenjeRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries an InventuraPorezRow and its action.
    ''' </summary>
    Public Class InventuraPorezRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As InventuraPorezRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As InventuraPorezRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As InventuraPorezRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries an ArtikliRow and its action.
    ''' </summary>
    Public Class ArtikliRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As ArtikliRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ArtikliRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ArtikliRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a PrimkeUGORow, whose constructor appears above, and its action.
    ''' </summary>
    Public Class PrimkeUGORowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PrimkeUGORow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PrimkeUGORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PrimkeUGORow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a GrupeOpcijaGastroArtikalaRow and its action.
    ''' </summary>
    Public Class GrupeOpcijaGastroArtikalaRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As GrupeOpcijaGastroArtikalaRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As GrupeOpcijaGastroArtikalaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As GrupeOpcijaGastroArtikalaRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries an OpcijeGastroArtikalaRow and its action.
    ''' </summary>
    Public Class OpcijeGastroArtikalaRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As OpcijeGastroArtikalaRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As OpcijeGastroArtikalaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As OpcijeGastroArtikalaRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a GrupeIdentifikatoraRow and its action.
    ''' </summary>
    Public Class GrupeIdentifikatoraRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As GrupeIdentifikatoraRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As GrupeIdentifikatoraRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As GrupeIdentifikatoraRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries an IdentifikatoriRow and its action.
    ''' </summary>
    Public Class IdentifikatoriRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As IdentifikatoriRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As IdentifikatoriRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As IdentifikatoriRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a CjenikRow and its action.
    ''' </summary>
    Public Class CjenikRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As CjenikRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As CjenikRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As CjenikRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a BrivovikRow and its action.
    ''' </summary>
    Public Class BrivovikRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As BrivovikRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As BrivovikRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As BrivovikRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a PorezPDVRow and its action.
    ''' </summary>
    Public Class PorezPDVRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PorezPDVRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PorezPDVRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PorezPDVRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a PoreziPPRow and its action.
    ''' </summary>
    Public Class PoreziPPRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PoreziPPRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PoreziPPRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PoreziPPRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries an MTPPRow and its action.
    ''' </summary>
    Public Class MTPPRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As MTPPRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As MTPPRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MTPPRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries an MTRow and its action.
    ''' </summary>
    Public Class MTRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As MTRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As MTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MTRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries an OperateriRow and its action.
    ''' </summary>
    Public Class OperateriRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As OperateriRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As OperateriRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As OperateriRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a VrstePlacanjaRow and its action.
    ''' </summary>
    Public Class VrstePlacanjaRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As VrstePlacanjaRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As VrstePlacanjaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As VrstePlacanjaRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a POSPrinteriRow and its action.
    ''' </summary>
    Public Class POSPrinteriRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As POSPrinteriRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As POSPrinteriRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As POSPrinteriRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a JMJRow, whose constructor appears above, and its action.
    ''' </summary>
    Public Class JMJRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As JMJRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As JMJRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As JMJRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a PregledRobnoRow and its action.
    ''' </summary>
    Public Class PregledRobnoRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PregledRobnoRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PregledRobnoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PregledRobnoRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries an OdjeliRow and its action.
    ''' </summary>
    Public Class OdjeliRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As OdjeliRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As OdjeliRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As OdjeliRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a PovratUGORow and its action.
    ''' </summary>
    Public Class PovratUGORowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PovratUGORow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PovratUGORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PovratUGORow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries an OtpisUGORow and its action.
    ''' </summary>
    Public Class OtpisUGORowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As OtpisUGORow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As OtpisUGORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As OtpisUGORow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries an OtpisUGOProdajniArtikliRow and its action.
    ''' </summary>
    Public Class OtpisUGOProdajniArtikliRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As OtpisUGOProdajniArtikliRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As OtpisUGOProdajniArtikliRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As OtpisUGOProdajniArtikliRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a NormativiProizvodnjaRow and its action.
    ''' </summary>
    Public Class NormativiProizvodnjaRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As NormativiProizvodnjaRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As NormativiProizvodnjaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As NormativiProizvodnjaRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The argument type of the four InventuraUGO events, holding an InventuraUGORow and its
    ''' action.
    ''' </summary>
    Public Class InventuraUGORowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As InventuraUGORow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As InventuraUGORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As InventuraUGORow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a MenuDesignerRow and its action.
    ''' </summary>
    Public Class MenuDesignerRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As MenuDesignerRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As MenuDesignerRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MenuDesignerRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a PristigliCjenikRow and its action.
    ''' </summary>
    Public Class PristigliCjenikRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PristigliCjenikRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PristigliCjenikRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PristigliCjenikRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The argument type of FinPregled2RowChanging, holding a FinPregled2Row and its action.
    ''' </summary>
    Public Class FinPregled2RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As FinPregled2Row

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As FinPregled2Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As FinPregled2Row
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a PregledKonzumacijaRow and its action.
    ''' </summary>
    Public Class PregledKonzumacijaRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PregledKonzumacijaRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PregledKonzumacijaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PregledKonzumacijaRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries an AdresarERow and its action.
    ''' </summary>
    Public Class AdresarERowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As AdresarERow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As AdresarERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AdresarERow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a DeklaIzKalk2Row and its action.
    ''' </summary>
    Public Class DeklaIzKalk2RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As DeklaIzKalk2Row

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As DeklaIzKalk2Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As DeklaIzKalk2Row
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The argument type of EANRowDeleting and EANRowDeleted, holding an EANRow and its action.
    ''' </summary>
    Public Class EANRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As EANRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As EANRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As EANRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a PregledPoSatima1Row and its action.
    ''' </summary>
    Public Class PregledPoSatima1RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PregledPoSatima1Row

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PregledPoSatima1Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PregledPoSatima1Row
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a KalkulacijeRow and its action.
    ''' </summary>
    Public Class KalkulacijeRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As KalkulacijeRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As KalkulacijeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As KalkulacijeRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The argument type of the four PregledVirmana events.
    ''' </summary>
    Public Class PregledVirmanaRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PregledVirmanaRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PregledVirmanaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PregledVirmanaRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries a KalkulacijaNormativaRow and its action.
    ''' </summary>
    Public Class KalkulacijaNormativaRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As KalkulacijaNormativaRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As KalkulacijaNormativaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As KalkulacijaNormativaRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries an OtpremnicaRow and its action.
    ''' </summary>
    Public Class OtpremnicaRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As OtpremnicaRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As OtpremnicaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As OtpremnicaRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The last of the 50 event classes, carrying a GrafRow and its action.
    ''' </summary>
    Public Class GrafRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As GrafRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As GrafRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As GrafRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Sets the DataSet's own properties and then creates and adds its 80 tables, one per typed
    ''' table class, in a fixed order. Each table's constructor runs that table's InitClass, so
    ''' every table arrives with its columns already built. The order of the Tables.Add calls gives
    ''' each table its index: KalkulacijeGrid is Tables(0) and Graf is Tables(79).
    ''' </summary>
    Private Sub InitClass()
        ' DataSetName is the root element name that WriteXml and GetXml write.
        Me.DataSetName = "RenveRiaDataSet"
        Me.Prefix = ""
        ' With EnforceConstraints True, unique and foreign-key constraints on the tables are
        ' checked as rows change. Turning it back on after loading checks every row, and throws a
        ' ConstraintException if any row breaks a constraint.
        Me.EnforceConstraints = true
        ' IncludeSchema makes serialization of this DataSet carry its full schema along with the
        ' data.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' Each table is assigned to its field before it is added, so the field and Tables(i) refer
        ' to the same instance. A duplicate table name would make Tables.Add throw a
        ' DuplicateNameException.
        Me.tableKalkulacijeGrid = New KalkulacijeGridDataTable()
        ' Adding the table sets its DataSet. From here on, CaseSensitive and Locale values the
        ' table never set itself are taken from the DataSet.
        MyBase.Tables.Add(Me.tableKalkulacijeGrid)
        Me.tablePrimkeGrid = New PrimkeGridDataTable()
        MyBase.Tables.Add(Me.tablePrimkeGrid)
        Me.tableMedjuSkl = New MedjuSklDataTable()
        MyBase.Tables.Add(Me.tableMedjuSkl)
        Me.tablePovratnice = New PovratniceDataTable()
        MyBase.Tables.Add(Me.tablePovratnice)
        Me.tableOtpis = New OtpisDataTable()
        MyBase.Tables.Add(Me.tableOtpis)
        ' Inventura comes sixth, at index 5. Its columns all have concrete types.
        Me.tableInventura = New InventuraDataTable()
        MyBase.Tables.Add(Me.tableInventura)
        Me.tableDTSkladisnaKartica = New DTSkladisnaKarticaDataTable()
        MyBase.Tables.Add(Me.tableDTSkladisnaKartica)
        Me.tableFinPregled = New FinPregledDataTable()
        MyBase.Tables.Add(Me.tableFinPregled)
        Me.tableNormativi = New NormativiDataTable()
        MyBase.Tables.Add(Me.tableNormativi)
        Me.tableProizvodnjaS = New ProizvodnjaSDataTable()
        MyBase.Tables.Add(Me.tableProizvodnjaS)
        Me.tablePristigliPodaci = New PristigliPodaciDataTable()
        MyBase.Tables.Add(Me.tablePristigliPodaci)
        Me.tableArtBezKalk = New ArtBezKalkDataTable()
        MyBase.Tables.Add(Me.tableArtBezKalk)
        Me.tableKalkPoDobav = New KalkPoDobavDataTable()
        MyBase.Tables.Add(Me.tableKalkPoDobav)
        Me.tableInventuraSKasa = New InventuraSKasaDataTable()
        MyBase.Tables.Add(Me.tableInventuraSKasa)
        Me.tableDeklaracije = New DeklaracijeDataTable()
        MyBase.Tables.Add(Me.tableDeklaracije)
        Me.tableIspisCjenika = New IspisCjenikaDataTable()
        MyBase.Tables.Add(Me.tableIspisCjenika)
        Me.tableKalkulacijeArtikla = New KalkulacijeArtiklaDataTable()
        MyBase.Tables.Add(Me.tableKalkulacijeArtikla)
        Me.tableZapisnik = New ZapisnikDataTable()
        MyBase.Tables.Add(Me.tableZapisnik)
        Me.tablePrikazDokumenta = New PrikazDokumentaDataTable()
        MyBase.Tables.Add(Me.tablePrikazDokumenta)
        ' The ŠifreZaVage table is added under its name with the Š, so a lookup by name must use
        ' that exact spelling.
        Me.tableŠifreZaVage = New ŠifreZaVageDataTable()
        MyBase.Tables.Add(Me.tableŠifreZaVage)
        Me.tableKnjigaPopisa = New KnjigaPopisaDataTable()
        MyBase.Tables.Add(Me.tableKnjigaPopisa)
        Me.tablePregledPrimki = New PregledPrimkiDataTable()
        MyBase.Tables.Add(Me.tablePregledPrimki)
        Me.tableSpajanjeRacunaDobavljacaP = New SpajanjeRacunaDobavljacaPDataTable()
        MyBase.Tables.Add(Me.tableSpajanjeRacunaDobavljacaP)
        Me.tableFakture = New FaktureDataTable()
        MyBase.Tables.Add(Me.tableFakture)
        Me.tableUlazniRacuni = New UlazniRacuniDataTable()
        MyBase.Tables.Add(Me.tableUlazniRacuni)
        Me.tablePregledPovrata = New PregledPovrataDataTable()
        MyBase.Tables.Add(Me.tablePregledPovrata)
        Me.tablePregledOtpisa = New PregledOtpisaDataTable()
        MyBase.Tables.Add(Me.tablePregledOtpisa)
        Me.tablePregledMS = New PregledMSDataTable()
        MyBase.Tables.Add(Me.tablePregledMS)
        Me.tablePregledZalihaFin = New PregledZalihaFinDataTable()
        MyBase.Tables.Add(Me.tablePregledZalihaFin)
        Me.tablePregledFinDokumenti = New PregledFinDokumentiDataTable()
        MyBase.Tables.Add(Me.tablePregledFinDokumenti)
        Me.tablePregledFinMPRZakljuceno = New PregledFinMPRZakljucenoDataTable()
        MyBase.Tables.Add(Me.tablePregledFinMPRZakljuceno)
        Me.tableInventuraUskladjenje = New InventuraUskladjenjeDataTable()
        MyBase.Tables.Add(Me.tableInventuraUskladjenje)
        Me.tableInventuraPorez = New InventuraPorezDataTable()
        MyBase.Tables.Add(Me.tableInventuraPorez)
        ' Artikli is added at index 33. Its class and columns are built like the others, by its
        ' own constructor.
        Me.tableArtikli = New ArtikliDataTable()
        MyBase.Tables.Add(Me.tableArtikli)
        Me.tablePrimkeUGO = New PrimkeUGODataTable()
        MyBase.Tables.Add(Me.tablePrimkeUGO)
        Me.tableGrupeOpcijaGastroArtikala = New GrupeOpcijaGastroArtikalaDataTable()
        MyBase.Tables.Add(Me.tableGrupeOpcijaGastroArtikala)
        Me.tableOpcijeGastroArtikala = New OpcijeGastroArtikalaDataTable()
        MyBase.Tables.Add(Me.tableOpcijeGastroArtikala)
        Me.tableGrupeIdentifikatora = New GrupeIdentifikatoraDataTable()
        MyBase.Tables.Add(Me.tableGrupeIdentifikatora)
        Me.tableIdentifikatori = New IdentifikatoriDataTable()
        MyBase.Tables.Add(Me.tableIdentifikatori)
        Me.tableCjenik = New CjenikDataTable()
        MyBase.Tables.Add(Me.tableCjenik)
        Me.tableBrivovik = New BrivovikDataTable()
        MyBase.Tables.Add(Me.tableBrivovik)
        Me.tablePorezPDV = New PorezPDVDataTable()
        MyBase.Tables.Add(Me.tablePorezPDV)
        Me.tablePoreziPP = New PoreziPPDataTable()
        MyBase.Tables.Add(Me.tablePoreziPP)
        Me.tableMTPP = New MTPPDataTable()
        MyBase.Tables.Add(Me.tableMTPP)
        Me.tableMT = New MTDataTable()
        MyBase.Tables.Add(Me.tableMT)
        Me.tableOperateri = New OperateriDataTable()
        MyBase.Tables.Add(Me.tableOperateri)
        Me.tableVrstePlacanja = New VrstePlacanjaDataTable()
        MyBase.Tables.Add(Me.tableVrstePlacanja)
        Me.tablePOSPrinteri = New POSPrinteriDataTable()
        MyBase.Tables.Add(Me.tablePOSPrinteri)
        Me.tableJMJ = New JMJDataTable()
        MyBase.Tables.Add(Me.tableJMJ)
        Me.tablePregledRobno = New PregledRobnoDataTable()
        MyBase.Tables.Add(Me.tablePregledRobno)
        Me.tableOdjeli = New OdjeliDataTable()
        MyBase.Tables.Add(Me.tableOdjeli)
        Me.tableExportImport = New ExportImportDataTable()
        MyBase.Tables.Add(Me.tableExportImport)
        Me.tableDeklaracijeZapisnik = New DeklaracijeZapisnikDataTable()
        MyBase.Tables.Add(Me.tableDeklaracijeZapisnik)
        Me.tablePovratUGO = New PovratUGODataTable()
        MyBase.Tables.Add(Me.tablePovratUGO)
        Me.tableOtpisUGO = New OtpisUGODataTable()
        MyBase.Tables.Add(Me.tableOtpisUGO)
        Me.tableOtpisUGOProdajniArtikli = New OtpisUGOProdajniArtikliDataTable()
        MyBase.Tables.Add(Me.tableOtpisUGOProdajniArtikli)
        Me.tableNormativiProizvodnja = New NormativiProizvodnjaDataTable()
        MyBase.Tables.Add(Me.tableNormativiProizvodnja)
        ' DBPolja is added with its two Object columns.
        Me.tableDBPolja = New DBPoljaDataTable()
        MyBase.Tables.Add(Me.tableDBPolja)
        Me.tableInventuraUGO = New InventuraUGODataTable()
        MyBase.Tables.Add(Me.tableInventuraUGO)
        Me.tableMenuDesigner = New MenuDesignerDataTable()
        MyBase.Tables.Add(Me.tableMenuDesigner)
        Me.tablePristigliCjenik = New PristigliCjenikDataTable()
        MyBase.Tables.Add(Me.tablePristigliCjenik)
        Me.tablePregledPoNaplMjestu = New PregledPoNaplMjestuDataTable()
        MyBase.Tables.Add(Me.tablePregledPoNaplMjestu)
        Me.tablePregledObracunaBlagajne = New PregledObracunaBlagajneDataTable()
        MyBase.Tables.Add(Me.tablePregledObracunaBlagajne)
        Me.tableFinPregled2 = New FinPregled2DataTable()
        MyBase.Tables.Add(Me.tableFinPregled2)
        Me.tablePregledKonzumacija = New PregledKonzumacijaDataTable()
        MyBase.Tables.Add(Me.tablePregledKonzumacija)
        Me.tableAdresarE = New AdresarEDataTable()
        MyBase.Tables.Add(Me.tableAdresarE)
        Me.tableDeklaIzKalk2 = New DeklaIzKalk2DataTable()
        MyBase.Tables.Add(Me.tableDeklaIzKalk2)
        Me.tableEAN = New EANDataTable()
        MyBase.Tables.Add(Me.tableEAN)
        Me.tablePregledPoSatima1 = New PregledPoSatima1DataTable()
        MyBase.Tables.Add(Me.tablePregledPoSatima1)
        Me.tableFaktura_Porezi = New Faktura_PoreziDataTable()
        MyBase.Tables.Add(Me.tableFaktura_Porezi)
        ' Kalkulacije is added here at index 70, far from KalkulacijeGrid at index 0. The two
        ' names differ, so both fit in one Tables collection.
        Me.tableKalkulacije = New KalkulacijeDataTable()
        MyBase.Tables.Add(Me.tableKalkulacije)
        Me.tablePregledUskladjenjaZaliha = New PregledUskladjenjaZalihaDataTable()
        MyBase.Tables.Add(Me.tablePregledUskladjenjaZaliha)
        Me.tablePregledVirmana = New PregledVirmanaDataTable()
        MyBase.Tables.Add(Me.tablePregledVirmana)
        Me.tableKalkulacijaNormativa = New KalkulacijaNormativaDataTable()
        MyBase.Tables.Add(Me.tableKalkulacijaNormativa)
        Me.tableDnevnaPonuda = New DnevnaPonudaDataTable()
        MyBase.Tables.Add(Me.tableDnevnaPonuda)
        Me.tableArtikliRazlike = New ArtikliRazlikeDataTable()
        MyBase.Tables.Add(Me.tableArtikliRazlike)
        Me.tableTMPNoviArtikli = New TMPNoviArtikliDataTable()
        MyBase.Tables.Add(Me.tableTMPNoviArtikli)
        Me.tableKalkulacijeProizv = New KalkulacijeProizvDataTable()
        MyBase.Tables.Add(Me.tableKalkulacijeProizv)
        Me.tableOtpremnica = New OtpremnicaDataTable()
        MyBase.Tables.Add(Me.tableOtpremnica)
        ' Graf is the 80th and last table, at index 79.
        Me.tableGraf = New GrafDataTable()
        MyBase.Tables.Add(Me.tableGraf)
    End Sub

    ''' <summary>
    ''' Has the signature of CollectionChangeEventHandler, the delegate of
    ''' DataTableCollection.CollectionChanged and DataRelationCollection.CollectionChanged. It calls
    ''' InitVars only when the change is a Remove. An Add or a Refresh passes through doing nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only CollectionChangeAction.Remove gets through. The enumeration's other values, Add and
        ' Refresh, fail this test.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

End Class
