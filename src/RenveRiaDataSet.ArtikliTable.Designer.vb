Option Strict Off
Option Explicit On

Partial Public Class RenveRiaDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ArtikliDataTable
        Inherits Global.System.Data.TypedTableBase(Of ArtikliRow)
        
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
        Public ReadOnly Property SifraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra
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
        Public ReadOnly Property NazivKasaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazivKasa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SlikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSlika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OdjelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOdjel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PorezColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPorez
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PPDaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPPDa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property VrstaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVrsta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PromjenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPromjena
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OpisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PrinterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrinter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Opcija1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpcija1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Opcija2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpcija2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Opcija3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpcija3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Opcija4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpcija4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Opcija5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpcija5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AktivanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAktivan
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AmbalazaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmbalaza
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Iden1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnIden1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Iden2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnIden2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Iden3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnIden3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Iden4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnIden4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Iden5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnIden5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OrdermanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrderman
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Oman_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOman_ID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property KaloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKalo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HranaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHrana
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property StraniNazivColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStraniNaziv
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OpisJelaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpisJela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UserOrgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserOrg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DatumOrgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatumOrg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UserLastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserLast
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DatumLastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatumLast
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IDArtiklaVanjskiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArtiklaVanjski
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UskladjenjeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUskladjenje
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RokUpotrebeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRokUpotrebe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property JMJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJMJ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IDOdjelVanjskiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDOdjelVanjski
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ArtikliRow
            Get
                Return CType(Me.Rows(index),ArtikliRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddArtikliRow(ByVal row As ArtikliRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddArtikliRow( _
                    ByVal ID As Long,  _
                    ByVal Sifra As String,  _
                    ByVal Naziv As String,  _
                    ByVal NazivKasa As String,  _
                    ByVal Slika As Boolean,  _
                    ByVal Odjel As Integer,  _
                    ByVal Porez As Integer,  _
                    ByVal PPDa As Boolean,  _
                    ByVal PP As Integer,  _
                    ByVal Vrsta As Long,  _
                    ByVal Promjena As Boolean,  _
                    ByVal Opis As String,  _
                    ByVal Printer As Integer,  _
                    ByVal Opcija1 As Integer,  _
                    ByVal Opcija2 As Integer,  _
                    ByVal Opcija3 As Integer,  _
                    ByVal Opcija4 As Integer,  _
                    ByVal Opcija5 As Integer,  _
                    ByVal Aktivan As Boolean,  _
                    ByVal Ambalaza As Decimal,  _
                    ByVal Iden1 As Integer,  _
                    ByVal Iden2 As Integer,  _
                    ByVal Iden3 As Integer,  _
                    ByVal Iden4 As Integer,  _
                    ByVal Iden5 As Integer,  _
                    ByVal Orderman As Boolean,  _
                    ByVal Oman_ID As Integer,  _
                    ByVal Kalo As Decimal,  _
                    ByVal Hrana As Boolean,  _
                    ByVal StraniNaziv As String,  _
                    ByVal OpisJela As String,  _
                    ByVal UserOrg As String,  _
                    ByVal DatumOrg As Date,  _
                    ByVal UserLast As String,  _
                    ByVal DatumLast As Date,  _
                    ByVal IDArtiklaVanjski As Long,  _
                    ByVal Uskladjenje As Boolean,  _
                    ByVal RokUpotrebe As Integer,  _
                    ByVal JMJ As Integer,  _
                    ByVal IDOdjelVanjski As Integer) As ArtikliRow
            Dim rowArtikliRow As ArtikliRow = CType(Me.NewRow,ArtikliRow)
            Dim columnValuesArray() As Object = New Object() {ID, Sifra, Naziv, NazivKasa, Slika, Odjel, Porez, PPDa, PP, Vrsta, Promjena, Opis, Printer, Opcija1, Opcija2, Opcija3, Opcija4, Opcija5, Aktivan, Ambalaza, Iden1, Iden2, Iden3, Iden4, Iden5, Orderman, Oman_ID, Kalo, Hrana, StraniNaziv, OpisJela, UserOrg, DatumOrg, UserLast, DatumLast, IDArtiklaVanjski, Uskladjenje, RokUpotrebe, JMJ, IDOdjelVanjski}
            rowArtikliRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowArtikliRow)
            Return rowArtikliRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ArtikliDataTable = CType(MyBase.Clone,ArtikliDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ArtikliDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnSifra = MyBase.Columns("Sifra")
            Me.columnNaziv = MyBase.Columns("Naziv")
            Me.columnNazivKasa = MyBase.Columns("NazivKasa")
            Me.columnSlika = MyBase.Columns("Slika")
            Me.columnOdjel = MyBase.Columns("Odjel")
            Me.columnPorez = MyBase.Columns("Porez")
            Me.columnPPDa = MyBase.Columns("PPDa")
            Me.columnPP = MyBase.Columns("PP")
            Me.columnVrsta = MyBase.Columns("Vrsta")
            Me.columnPromjena = MyBase.Columns("Promjena")
            Me.columnOpis = MyBase.Columns("Opis")
            Me.columnPrinter = MyBase.Columns("Printer")
            Me.columnOpcija1 = MyBase.Columns("Opcija1")
            Me.columnOpcija2 = MyBase.Columns("Opcija2")
            Me.columnOpcija3 = MyBase.Columns("Opcija3")
            Me.columnOpcija4 = MyBase.Columns("Opcija4")
            Me.columnOpcija5 = MyBase.Columns("Opcija5")
            Me.columnAktivan = MyBase.Columns("Aktivan")
            Me.columnAmbalaza = MyBase.Columns("Ambalaza")
            Me.columnIden1 = MyBase.Columns("Iden1")
            Me.columnIden2 = MyBase.Columns("Iden2")
            Me.columnIden3 = MyBase.Columns("Iden3")
            Me.columnIden4 = MyBase.Columns("Iden4")
            Me.columnIden5 = MyBase.Columns("Iden5")
            Me.columnOrderman = MyBase.Columns("Orderman")
            Me.columnOman_ID = MyBase.Columns("Oman_ID")
            Me.columnKalo = MyBase.Columns("Kalo")
            Me.columnHrana = MyBase.Columns("Hrana")
            Me.columnStraniNaziv = MyBase.Columns("StraniNaziv")
            Me.columnOpisJela = MyBase.Columns("OpisJela")
            Me.columnUserOrg = MyBase.Columns("UserOrg")
            Me.columnDatumOrg = MyBase.Columns("DatumOrg")
            Me.columnUserLast = MyBase.Columns("UserLast")
            Me.columnDatumLast = MyBase.Columns("DatumLast")
            Me.columnIDArtiklaVanjski = MyBase.Columns("IDArtiklaVanjski")
            Me.columnUskladjenje = MyBase.Columns("Uskladjenje")
            Me.columnRokUpotrebe = MyBase.Columns("RokUpotrebe")
            Me.columnJMJ = MyBase.Columns("JMJ")
            Me.columnIDOdjelVanjski = MyBase.Columns("IDOdjelVanjski")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnSifra = New Global.System.Data.DataColumn("Sifra", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra)
            Me.columnNaziv = New Global.System.Data.DataColumn("Naziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNaziv)
            Me.columnNazivKasa = New Global.System.Data.DataColumn("NazivKasa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazivKasa)
            Me.columnSlika = New Global.System.Data.DataColumn("Slika", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSlika)
            Me.columnOdjel = New Global.System.Data.DataColumn("Odjel", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOdjel)
            Me.columnPorez = New Global.System.Data.DataColumn("Porez", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPorez)
            Me.columnPPDa = New Global.System.Data.DataColumn("PPDa", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPPDa)
            Me.columnPP = New Global.System.Data.DataColumn("PP", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPP)
            Me.columnVrsta = New Global.System.Data.DataColumn("Vrsta", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVrsta)
            Me.columnPromjena = New Global.System.Data.DataColumn("Promjena", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPromjena)
            Me.columnOpis = New Global.System.Data.DataColumn("Opis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpis)
            Me.columnPrinter = New Global.System.Data.DataColumn("Printer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrinter)
            Me.columnOpcija1 = New Global.System.Data.DataColumn("Opcija1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpcija1)
            Me.columnOpcija2 = New Global.System.Data.DataColumn("Opcija2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpcija2)
            Me.columnOpcija3 = New Global.System.Data.DataColumn("Opcija3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpcija3)
            Me.columnOpcija4 = New Global.System.Data.DataColumn("Opcija4", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpcija4)
            Me.columnOpcija5 = New Global.System.Data.DataColumn("Opcija5", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpcija5)
            Me.columnAktivan = New Global.System.Data.DataColumn("Aktivan", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAktivan)
            Me.columnAmbalaza = New Global.System.Data.DataColumn("Ambalaza", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmbalaza)
            Me.columnIden1 = New Global.System.Data.DataColumn("Iden1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIden1)
            Me.columnIden2 = New Global.System.Data.DataColumn("Iden2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIden2)
            Me.columnIden3 = New Global.System.Data.DataColumn("Iden3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIden3)
            Me.columnIden4 = New Global.System.Data.DataColumn("Iden4", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIden4)
            Me.columnIden5 = New Global.System.Data.DataColumn("Iden5", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIden5)
            Me.columnOrderman = New Global.System.Data.DataColumn("Orderman", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderman)
            Me.columnOman_ID = New Global.System.Data.DataColumn("Oman_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOman_ID)
            Me.columnKalo = New Global.System.Data.DataColumn("Kalo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKalo)
            Me.columnHrana = New Global.System.Data.DataColumn("Hrana", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHrana)
            Me.columnStraniNaziv = New Global.System.Data.DataColumn("StraniNaziv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStraniNaziv)
            Me.columnOpisJela = New Global.System.Data.DataColumn("OpisJela", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpisJela)
            Me.columnUserOrg = New Global.System.Data.DataColumn("UserOrg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserOrg)
            Me.columnDatumOrg = New Global.System.Data.DataColumn("DatumOrg", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatumOrg)
            Me.columnUserLast = New Global.System.Data.DataColumn("UserLast", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserLast)
            Me.columnDatumLast = New Global.System.Data.DataColumn("DatumLast", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatumLast)
            Me.columnIDArtiklaVanjski = New Global.System.Data.DataColumn("IDArtiklaVanjski", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArtiklaVanjski)
            Me.columnUskladjenje = New Global.System.Data.DataColumn("Uskladjenje", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUskladjenje)
            Me.columnRokUpotrebe = New Global.System.Data.DataColumn("RokUpotrebe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRokUpotrebe)
            Me.columnJMJ = New Global.System.Data.DataColumn("JMJ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJMJ)
            Me.columnIDOdjelVanjski = New Global.System.Data.DataColumn("IDOdjelVanjski", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDOdjelVanjski)
            Me.columnSifra.MaxLength = 80
            Me.columnNaziv.MaxLength = 50
            Me.columnNazivKasa.MaxLength = 30
            Me.columnOpis.MaxLength = 255
            Me.columnStraniNaziv.MaxLength = 50
            Me.columnOpisJela.MaxLength = 255
            Me.columnUserOrg.MaxLength = 255
            Me.columnUserLast.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewArtikliRow() As ArtikliRow
            Return CType(Me.NewRow,ArtikliRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ArtikliRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ArtikliRow)
        End Function
        
    End Class
    
End Class
