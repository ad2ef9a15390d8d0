Imports System.IO
Imports System.Reflection
Imports System.Resources
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' The localizable forms take their layout, texts and list items from SmartOffice.frmX.resources (src/frmX.resx)
''' in InitializeComponent. Each one is constructed (not shown, so no Load runs against a database); a form fails
''' when its resources are missing or lack an entry that InitializeComponent reads with GetString/GetObject,
''' or when a caption of its layout is a control's own name.
''' </summary>
<RestoresProgramGlobals>
Public Class FormResourcesTests

    Private Shared Function SourceFolder() As String
        Dim d As New DirectoryInfo(AppContext.BaseDirectory)
        While d IsNot Nothing
            If File.Exists(Path.Combine(d.FullName, "src", "SmartOffice.vbproj")) Then Return Path.Combine(d.FullName, "src")
            d = d.Parent
        End While
        Return Nothing
    End Function

    ''' <summary>The forms whose designer code creates a ComponentResourceManager for their own type.</summary>
    Private Shared Function LocalizableForms(src As String) As SortedSet(Of String)
        Dim names As New SortedSet(Of String)(StringComparer.Ordinal)
        Dim re As New Regex("New System\.ComponentModel\.ComponentResourceManager\(GetType\((\w+)\)\)")
        For Each f In Directory.GetFiles(src, "*.vb", SearchOption.AllDirectories)
            If f.Contains(Path.DirectorySeparatorChar & "obj" & Path.DirectorySeparatorChar) OrElse
               f.Contains(Path.DirectorySeparatorChar & "bin" & Path.DirectorySeparatorChar) Then Continue For
            For Each m As Match In re.Matches(File.ReadAllText(f))
                names.Add(m.Groups(1).Value)
            Next
        Next
        Return names
    End Function

    Private Shared Function IsResourceFault(ex As Exception) As Boolean
        Dim e As Exception = ex
        While e IsNot Nothing
            If TypeOf e Is MissingManifestResourceException Then Return True
            ' GetString/GetObject of a missing key gives Nothing, which Items.AddRange and the like refuse
            ' (thrown while InitializeComponent itself runs, not in a handler of the form that it sets off)
            If (TypeOf e Is ArgumentNullException OrElse TypeOf e Is NullReferenceException) AndAlso e.StackTrace IsNot Nothing Then
                Dim prvaVlastita = e.StackTrace.Split(ChrW(10)).FirstOrDefault(Function(l) l.Contains("SmartOffice."))
                If prvaVlastita IsNot Nothing AndAlso prvaVlastita.Contains("InitializeComponent") Then Return True
            End If
            e = e.InnerException
        End While
        Return False
    End Function

    Private Shared Function Svi(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(d) {d}.Concat(Svi(d)))
    End Function

    ''' <summary>
    ''' A caption of the layout that is the control's own name (its type and number, or its name
    ''' with the prefix of its kind: "Button1", "TabPage2", "Lblmail") instead of a word.
    ''' </summary>
    Private Shared Function ZoveSeSvojimImenom(c As Control) As Boolean
        Dim bezRazmaka As Func(Of String, String) = Function(x) x.Replace(" ", "").Replace("_", "").ToLowerInvariant()
        If c.Text = "" OrElse bezRazmaka(c.Text) <> bezRazmaka(c.Name) Then Return False
        Return Regex.IsMatch(c.Name, "^(Button|Label|TabPage|CheckBox|RadioButton|GroupBox|TextBox|ComboBox|Panel|SimpleButton)\d+$") OrElse
               Regex.IsMatch(c.Name, "^(lbl|btn|cbo|cb|chb|chk|ch|txt|nud|dgv|gbox|grb|gb|rbnt|rb|ce|ts|pnl|dtp)([A-Z_]|[a-z]+$)")
    End Function

    <Fact>
    Public Sub EveryLocalizableFormConstructsWithItsResources()
        Dim src = SourceFolder()
        Assert.True(src IsNot Nothing, "src/ not found above " & AppContext.BaseDirectory)
        Dim asm = Assembly.Load("SmartOffice")
        Dim resources As New HashSet(Of String)(asm.GetManifestResourceNames())
        Dim failed As New List(Of String)
        Dim count = 0
        ' Without a database some forms show a message while they are built; nobody is there to close it.
        Dim zatvaranje As New Timer With {.Interval = 300}
        AddHandler zatvaranje.Tick, Sub()
                                        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                            f.Close()
                                        Next
                                    End Sub
        zatvaranje.Start()
        For Each name In LocalizableForms(src)
            Dim t = asm.GetType("SmartOffice." & name, False)
            If t Is Nothing Then Continue For ' left out of the build (README)
            count += 1
            If Not resources.Contains("SmartOffice." & name & ".resources") Then
                failed.Add(name & ": no SmartOffice." & name & ".resources")
                Continue For
            End If
            Try
                Using f = CType(Activator.CreateInstance(t), Form)
                    failed.AddRange(Svi(f).Where(AddressOf ZoveSeSvojimImenom).Select(Function(c) name & ": " & c.Name & " shows its own name """ & c.Text & """"))
                End Using
            Catch ex As Exception
                Dim inner = If(TypeOf ex Is TargetInvocationException AndAlso ex.InnerException IsNot Nothing, ex.InnerException, ex)
                If IsResourceFault(inner) Then failed.Add(name & ": " & inner.GetType().Name & " " & inner.Message)
            End Try
        Next
        zatvaranje.Dispose()
        Assert.True(count > 0, "no localizable form found in SmartOffice")
        Assert.True(failed.Count = 0, failed.Count & " of " & count & " forms fail on their resources:" & vbLf & String.Join(vbLf, failed))
    End Sub

End Class
