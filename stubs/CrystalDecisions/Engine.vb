' Stand-in for the Crystal Reports engine (CrystalDecisions.CrystalReports.Engine): ReportDocument,
' ReportClass, sections, report objects, parameter fields and subreports. It is a plain renderer: the
' .rpt layouts are not here, so a report keeps the tables and parameter values handed to it and writes
' them as text (export) or prints that text; sections and report objects are kept by name or position
' as the program addresses them. Written for this project from the program's calls; not the maker's code.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private ReadOnly mTables As New List(Of DataTable)
        Private ReadOnly mDataDefinition As New DataDefinition()
        Private ReadOnly mReportDefinition As New ReportDefinition()
        Private ReadOnly mSubreports As New Subreports()
        Private ReadOnly mExportOptions As New ExportOptions()
        Private ReadOnly mPrintOptions As New PrintOptions()
        Private ReadOnly mConnections As New DataSourceConnections()
        Private mName As String

        ''' <summary>The report's name: the class name, or the name a subreport is reached by.</summary>
        Public ReadOnly Property Name As String
            Get
                If mName Is Nothing Then Return Me.GetType().Name
                Return mName
            End Get
        End Property

        Friend Sub SetName(ByVal value As String)
            mName = value
        End Sub

        Public Function GetClassName() As String
            Return Me.GetType().FullName
        End Function

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return mDataDefinition
            End Get
        End Property

        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                Return mReportDefinition
            End Get
        End Property

        Public ReadOnly Property Subreports As Subreports
            Get
                Return mSubreports
            End Get
        End Property

        Public ReadOnly Property ExportOptions As ExportOptions
            Get
                Return mExportOptions
            End Get
        End Property

        Public ReadOnly Property PrintOptions As PrintOptions
            Get
                Return mPrintOptions
            End Get
        End Property

        Public ReadOnly Property DataSourceConnections As DataSourceConnections
            Get
                Return mConnections
            End Get
        End Property

        ''' <summary>The tables handed to SetDataSource, in order.</summary>
        Public ReadOnly Property Tables As IList(Of DataTable)
            Get
                Return mTables.AsReadOnly()
            End Get
        End Property

        ''' <summary>Takes a DataSet (all its tables), a DataTable, a DataView or a list of objects.</summary>
        Public Sub SetDataSource(ByVal dataSource As Object)
            mTables.Clear()
            If dataSource Is Nothing Then Return
            If TypeOf dataSource Is DataSet Then
                For Each t As DataTable In DirectCast(dataSource, DataSet).Tables
                    mTables.Add(t)
                Next
            ElseIf TypeOf dataSource Is DataTable Then
                mTables.Add(DirectCast(dataSource, DataTable))
            ElseIf TypeOf dataSource Is DataView Then
                mTables.Add(DirectCast(dataSource, DataView).ToTable())
            ElseIf TypeOf dataSource Is IEnumerable Then
                mTables.Add(TableFromList(DirectCast(dataSource, IEnumerable)))
            Else
                Throw New ArgumentException("Unsupported report data source: " & dataSource.GetType().FullName)
            End If
        End Sub

        Private Shared Function TableFromList(ByVal items As IEnumerable) As DataTable
            Dim t As New DataTable("Table")
            Dim props As PropertyDescriptorCollection = Nothing
            For Each item As Object In items
                If props Is Nothing Then
                    props = TypeDescriptor.GetProperties(item)
                    For Each p As PropertyDescriptor In props
                        t.Columns.Add(p.Name, If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType))
                    Next
                End If
                Dim r As DataRow = t.NewRow()
                For Each p As PropertyDescriptor In props
                    r(p.Name) = If(p.GetValue(item), DBNull.Value)
                Next
                t.Rows.Add(r)
            Next
            Return t
        End Function

        ''' <summary>Sets the value of the named parameter; a name the report has not seen adds a parameter.</summary>
        Public Sub SetParameterValue(ByVal name As String, ByVal value As Object)
            ' A name not yet known adds a new parameter here, whereas Crystal's SetParameterValue
            ' throws for a name that the loaded report does not define.
            mDataDefinition.ParameterFields.GetOrAdd(name).CurrentValue = value
        End Sub

        ''' <summary>Lets go of the report's data; the document can be filled again.</summary>
        Public Sub Close()
            ' Only the tables are dropped here; parameter values, object texts and subreports stay
            ' set. Crystal's Close instead unloads the whole report, which then has to be loaded
            ' again.
            mTables.Clear()
        End Sub

        ''' <summary>Nothing is cached from a database here, so there is nothing to reload.</summary>
        Public Sub Refresh()
        End Sub

        ''' <summary>Writes the report as the ExportOptions say (a file named by DiskFileDestinationOptions).</summary>
        Public Sub Export()
            Dim dest As DiskFileDestinationOptions = TryCast(mExportOptions.DestinationOptions, DiskFileDestinationOptions)
            If mExportOptions.ExportDestinationType <> ExportDestinationType.DiskFile OrElse dest Is Nothing OrElse String.IsNullOrEmpty(dest.DiskFileName) Then
                Throw New InvalidOperationException("Export needs a disk file destination with a file name.")
            End If
            ExportToDisk(mExportOptions.ExportFormatType, dest.DiskFileName)
        End Sub

        ''' <summary>Writes the parameter values and tables to the file as text, whatever the format asked for.</summary>
        Public Sub ExportToDisk(ByVal formatType As ExportFormatType, ByVal fileName As String)
            ' formatType is ignored here and the file always gets plain UTF-8 text, whereas
            ' Crystal writes the chosen format, such as PDF, Word or Excel.
            File.WriteAllText(fileName, RenderText(), Encoding.UTF8)
        End Sub

        ''' <summary>Prints the report's text through System.Drawing.Printing on PrintOptions.PrinterName (or the default printer).</summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim lines As String() = RenderText().Replace(vbCrLf, vbLf).Split(CChar(vbLf))
            Using doc As New PrintDocument()
                doc.DocumentName = Name
                If Not String.IsNullOrEmpty(mPrintOptions.PrinterName) Then doc.PrinterSettings.PrinterName = mPrintOptions.PrinterName
                doc.PrinterSettings.Copies = CShort(Math.Max(1, nCopies))
                doc.PrinterSettings.Collate = collated
                Dim m As PageMargins = mPrintOptions.PageMargins
                ' Margins are kept in twips (1440 an inch); printing works in hundredths of an inch.
                If m.leftMargin <> 0 OrElse m.topMargin <> 0 OrElse m.rightMargin <> 0 OrElse m.bottomMargin <> 0 Then
                    doc.DefaultPageSettings.Margins = New Margins(CInt(m.leftMargin / 14.4), CInt(m.rightMargin / 14.4), CInt(m.topMargin / 14.4), CInt(m.bottomMargin / 14.4))
                End If
                Dim nextLine As Integer = 0
                Dim page As Integer = 0
                Using f As New Font(FontFamily.GenericMonospace, 9)
                    AddHandler doc.PrintPage,
                        Sub(sender As Object, e As PrintPageEventArgs)
                            page += 1
                            Dim y As Single = e.MarginBounds.Top
                            Dim h As Single = f.GetHeight(e.Graphics)
                            ' Pages before startPageN are still laid out and sent to the printer,
                            ' only blank, whereas Crystal sends just the pages asked for; passing
                            ' 0 for both page numbers prints every page in both.
                            Dim printing As Boolean = startPageN <= 0 OrElse page >= startPageN
                            While nextLine < lines.Length AndAlso y + h <= e.MarginBounds.Bottom
                                If printing Then e.Graphics.DrawString(lines(nextLine), f, Brushes.Black, e.MarginBounds.Left, y)
                                y += h
                                nextLine += 1
                            End While
                            e.HasMorePages = nextLine < lines.Length AndAlso (endPageN <= 0 OrElse page < endPageN)
                        End Sub
                    doc.Print()
                End Using
            End Using
        End Sub

        ''' <summary>The report as text: its name, parameters, texts set on its objects, tables and subreports.</summary>
        Public Function RenderText() As String
            Dim sb As New StringBuilder()
            AppendText(sb, "")
            Return sb.ToString()
        End Function

        Private Sub AppendText(ByVal sb As StringBuilder, ByVal indent As String)
            sb.Append(indent).Append("Report: ").AppendLine(Name)
            If mDataDefinition.ParameterFields.Any() Then
                sb.Append(indent).AppendLine("Parameters:")
                For Each p As ParameterFieldDefinition In mDataDefinition.ParameterFields
                    sb.Append(indent).Append("  ").Append(p.Name).Append(" = ").AppendLine(FormatValue(p.CurrentValue))
                Next
            End If
            For Each o As ReportObject In mReportDefinition.ReportObjects
                Dim t As TextObject = TryCast(o, TextObject)
                If t IsNot Nothing AndAlso t.Text IsNot Nothing AndAlso Not t.ObjectFormat.EnableSuppress Then
                    sb.Append(indent).Append("Text ").Append(t.Name).Append(" = ").AppendLine(t.Text)
                End If
            Next
            For Each t As DataTable In mTables
                sb.Append(indent).Append("Table: ").Append(t.TableName).Append(" (").Append(t.Rows.Count).AppendLine(" rows)")
                sb.Append(indent).AppendLine(String.Join(vbTab, t.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)))
                For Each r As DataRow In t.Rows
                    If r.RowState = DataRowState.Deleted Then Continue For
                    sb.Append(indent).AppendLine(String.Join(vbTab, r.ItemArray.Select(Function(v) FormatValue(v))))
                Next
            Next
            For Each s As ReportDocument In mSubreports
                s.AppendText(sb, indent & "  ")
            Next
        End Sub

        Friend Shared Function FormatValue(ByVal value As Object) As String
            If value Is Nothing OrElse value Is DBNull.Value Then Return ""
            Return Convert.ToString(value, CultureInfo.CurrentCulture)
        End Function
    End Class

    ''' <summary>Base of the program's typed reports (rpt*.vb); the embedded .rpt it names is not read.</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class

    Public Class PrintOptions
        Private mMargins As PageMargins

        Public Property PrinterName As String

        Public ReadOnly Property PageMargins As PageMargins
            Get
                Return mMargins
            End Get
        End Property

        Public Sub ApplyPageMargins(ByVal margins As PageMargins)
            mMargins = margins
        End Sub
    End Class

    Public Class DataDefinition
        Private ReadOnly mFields As New ParameterFieldDefinitions()

        Public ReadOnly Property ParameterFields As ParameterFieldDefinitions
            Get
                Return mFields
            End Get
        End Property
    End Class

    Public Class ParameterFieldDefinition
        Implements IParameterField

        Private ReadOnly mName As String

        Friend Sub New(ByVal name As String)
            mName = name
        End Sub

        Public ReadOnly Property Name As String Implements IParameterField.Name
            Get
                Return mName
            End Get
        End Property

        Public Property CurrentValue As Object Implements IParameterField.CurrentValue
    End Class

    ''' <summary>
    ''' The report's parameters in order. With no layout to list them, a parameter is added when first
    ''' named (SetParameterValue); one reached by position (the typed Parameter_ properties) before
    ''' any was named there is an unnamed field, not listed.
    ''' </summary>
    Public Class ParameterFieldDefinitions
        Implements IEnumerable(Of ParameterFieldDefinition)

        Private ReadOnly mItems As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterFieldDefinition
            Get
                ' An index past the end is padded with unnamed fields, which enumeration then
                ' skips; Crystal's collection throws for an index it does not hold.
                While mItems.Count <= index
                    mItems.Add(New ParameterFieldDefinition(Nothing))
                End While
                Return mItems(index)
            End Get
        End Property

        Friend Function GetOrAdd(ByVal name As String) As ParameterFieldDefinition
            Dim p As ParameterFieldDefinition = mItems.Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            If p Is Nothing Then
                p = New ParameterFieldDefinition(name)
                mItems.Add(p)
            End If
            Return p
        End Function

        Public Function GetEnumerator() As IEnumerator(Of ParameterFieldDefinition) Implements IEnumerable(Of ParameterFieldDefinition).GetEnumerator
            Return mItems.Where(Function(x) x.Name IsNot Nothing).GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class ReportDefinition
        Private ReadOnly mObjects As New ReportObjects()
        Private ReadOnly mSections As Sections

        Public Sub New()
            mSections = New Sections(mObjects)
        End Sub

        Public ReadOnly Property Sections As Sections
            Get
                Return mSections
            End Get
        End Property

        ''' <summary>All report objects; names are unique in a report, so every section shares this list.</summary>
        Public ReadOnly Property ReportObjects As ReportObjects
            Get
                Return mObjects
            End Get
        End Property
    End Class

    ''' <summary>Sections by position or by name, added when first reached (there is no layout to list them).</summary>
    Public Class Sections
        Implements IEnumerable(Of Section)

        Private ReadOnly mItems As New List(Of Section)
        Private ReadOnly mObjects As ReportObjects

        Friend Sub New(ByVal objects As ReportObjects)
            mObjects = objects
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                ' An index past the end adds sections named Section1, Section2 and so on, whereas
                ' in Crystal the sections come from the layout and a missing index throws.
                While mItems.Count <= index
                    mItems.Add(New Section("Section" & (mItems.Count + 1), mObjects))
                End While
                Return mItems(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Section
            Get
                Dim s As Section = mItems.Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                If s Is Nothing Then
                    s = New Section(name, mObjects)
                    mItems.Add(s)
                End If
                Return s
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of Section) Implements IEnumerable(Of Section).GetEnumerator
            Return mItems.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Section
        Private ReadOnly mObjects As ReportObjects

        Friend Sub New(ByVal name As String, ByVal objects As ReportObjects)
            Me.Name = name
            mObjects = objects
        End Sub

        Public ReadOnly Property Name As String
        Public Property Height As Integer
        Public ReadOnly Property SectionFormat As New SectionFormat()

        Public ReadOnly Property ReportObjects As ReportObjects
            Get
                Return mObjects
            End Get
        End Property
    End Class

    Public Class SectionFormat
        Public Property EnableSuppress As Boolean
    End Class

    Public Class ObjectFormat
        Public Property EnableSuppress As Boolean
    End Class

    Public Class ReportObject
        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
        Public Property Left As Integer
        Public Property Width As Integer
        Public ReadOnly Property ObjectFormat As New ObjectFormat()
    End Class

    Public Class TextObject
        Inherits ReportObject

        Friend Sub New(ByVal name As String)
            MyBase.New(name)
        End Sub

        Public Property Text As String
    End Class

    ''' <summary>Report objects by name, added (as text objects) when first reached.</summary>
    Public Class ReportObjects
        Implements IEnumerable(Of ReportObject)

        Private ReadOnly mItems As New List(Of ReportObject)

        Default Public ReadOnly Property Item(ByVal name As String) As ReportObject
            Get
                Dim o As ReportObject = mItems.Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                ' Any unknown name makes a new TextObject here, so a field or line object also
                ' comes back as a text object. Crystal throws for a name the layout lacks and
                ' returns the object as its real kind.
                If o Is Nothing Then
                    o = New TextObject(name)
                    mItems.Add(o)
                End If
                Return o
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of ReportObject) Implements IEnumerable(Of ReportObject).GetEnumerator
            Return mItems.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>Subreports by name or position, added when first reached; each keeps its own data and parameters.</summary>
    Public Class Subreports
        Implements IEnumerable(Of ReportDocument)

        Private ReadOnly mItems As New List(Of ReportDocument)

        Default Public ReadOnly Property Item(ByVal index As Integer) As ReportDocument
            Get
                While mItems.Count <= index
                    Add("Subreport" & (mItems.Count + 1))
                End While
                Return mItems(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As ReportDocument
            Get
                Dim r As ReportDocument = mItems.Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                ' An unknown name adds an empty subreport, which RenderText then lists, whereas
                ' Crystal's collection holds only the subreports in the layout.
                If r Is Nothing Then r = Add(name)
                Return r
            End Get
        End Property

        Private Function Add(ByVal name As String) As ReportDocument
            Dim r As New ReportDocument()
            r.SetName(name)
            mItems.Add(r)
            Return r
        End Function

        Public Function GetEnumerator() As IEnumerator(Of ReportDocument) Implements IEnumerable(Of ReportDocument).GetEnumerator
            Return mItems.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
