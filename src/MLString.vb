' Looks up localized strings by integer ID in an embedded resource set, using the UI culture of
' the calling thread. The module constructor builds the resource manager once, before any member
' is used, and ml_UseCulture changes the culture that later lookups read.
Imports SystemDef=System 

Module MLString

	Private RootNamespace As String = "SmartOffice"          'ako u VS-u projekt imenuje drugačije, nego mu je RootNamespace globalno, ovo popraviti

	Public SupportedCultures() As String = { 
		"en-US", "ro-RO", "hr-HR", "sl-SI", "sr-Latn", "bs-Latn-BA" 
	}

	Private ResMgr As Resources.ResourceManager

    ' ============================================================================
	Sub New()
		If RootNamespace.Length > 0 Then
			' The base name becomes "SmartOffice.MultiLang", so the resource must be embedded in
			' the executing assembly under that name.
			ResMgr = New Resources.ResourceManager(RootNamespace + ".MultiLang", Reflection.Assembly.GetExecutingAssembly)
		Else
			ResMgr = New Resources.ResourceManager("MultiLang", Reflection.Assembly.GetExecutingAssembly)
		End If
	End Sub

    ' ============================================================================
	Public Sub ml_UseCulture(ci As SystemDef.Globalization.CultureInfo)
		' Only the calling thread changes, and GetString without a culture argument reads this
		' thread's CurrentUICulture.
		SystemDef.Threading.Thread.CurrentThread.CurrentUICulture = ci
	End Sub

    ' ============================================================================
	Public Function ml_string(StringID As Integer, Optional ByVal Text As String = "") As String
		' Only StringID takes part in the lookup, so Text does not affect the result.
		Return ml_resource(StringID)
	End Function

    ' ============================================================================
	Public Function ml_resource(StringID As Integer) As String
		' The key is an underscore plus the ID: 3000 is looked up as "_3000".
		Return ResMgr.GetString("_" + StringID.ToString)
	End Function

End Module
