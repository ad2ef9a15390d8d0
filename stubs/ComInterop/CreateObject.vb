' Stand-in for COM's CreateObject, which can't be had here. The program's unqualified
' CreateObject("X.Y") calls find this module (in the program's own root namespace) before
' Microsoft.VisualBasic's, and it makes the loaded .NET class whose ProgId attribute or full name
' is the ProgID asked for, so a stand-in (Excel.Application, RawDataPrinter.Printer, ...) plugs in
' without a change of the call.
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Namespace Global.SmartOffice

    Public Module ComObjects

        Private ReadOnly Found As New Dictionary(Of String, Type)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>A new instance of the class registered under ProgId; ServerName (DCOM) is not used.</summary>
        <MethodImpl(MethodImplOptions.NoInlining)>
        Public Function CreateObject(ByVal ProgId As String, Optional ByVal ServerName As String = "") As Object
            Dim t As Type = FindClass(ProgId, Assembly.GetCallingAssembly())
            If t Is Nothing Then Throw New Exception("Cannot create ActiveX component.")
            Return Activator.CreateInstance(t)
        End Function

        Private Function FindClass(ByVal progId As String, ByVal caller As Assembly) As Type
            SyncLock Found
                Dim t As Type = Nothing
                If Found.TryGetValue(progId, t) Then Return t
                t = Search(progId, AppDomain.CurrentDomain.GetAssemblies())
                If t Is Nothing Then
                    ' A stand-in the program references but hasn't touched yet isn't loaded.
                    Dim more As New List(Of Assembly)
                    For Each a As Assembly In New Assembly() {caller, Assembly.GetEntryAssembly()}
                        If a Is Nothing Then Continue For
                        For Each n As AssemblyName In a.GetReferencedAssemblies()
                            Try
                                more.Add(Assembly.Load(n))
                            Catch ex As Exception
                            End Try
                        Next
                    Next
                    t = Search(progId, more)
                End If
                If t IsNot Nothing Then Found(progId) = t
                Return t
            End SyncLock
        End Function

        Private Function Search(ByVal progId As String, ByVal assemblies As IEnumerable(Of Assembly)) As Type
            For Each a As Assembly In assemblies
                If a.IsDynamic Then Continue For
                Dim types() As Type
                Try
                    types = a.GetExportedTypes()
                Catch ex As Exception
                    Continue For
                End Try
                For Each t As Type In types
                    If Not t.IsClass OrElse t.IsAbstract Then Continue For
                    Dim attr As ProgIdAttribute = CType(Attribute.GetCustomAttribute(t, GetType(ProgIdAttribute), False), ProgIdAttribute)
                    If attr IsNot Nothing AndAlso String.Compare(attr.Value, progId, True) = 0 Then Return t
                    If String.Compare(t.FullName, progId, True) = 0 Then Return t
                Next
            Next
            Return Nothing
        End Function

    End Module

End Namespace
