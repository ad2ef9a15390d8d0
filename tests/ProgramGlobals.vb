Imports System.Data.SqlClient
Imports System.Reflection
Imports SmartOffice
Imports Xunit.Sdk

''' <summary>
''' The program's globals that tests set: the connection (myConnection) and its database's flags
''' (OvaBaza), the local folder (mSmartOfficeTalvenor), the operator (gUserID, gUserName) and the
''' saved settings of the sections the
''' program writes. Taken when made and put back by PutBack, so that the order in which xunit runs
''' the test classes doesn't matter.
''' </summary>
Public NotInheritable Class ProgramGlobals

    Private Shared ReadOnly Sections As String()() = {
        New String() {"Bratenex", "OM"}, New String() {"Bratenex", "UpdateID"}, New String() {"Bratenex", "UpdateKalkDatumZaklj"},
        New String() {"Bratenex", "UpdateImeOperatera"}, New String() {"SmartOffice", "Param"}, New String() {"SmartOffice", "Temp"}}

    Private ReadOnly mConnection As SqlConnection = modSmartOffice.myConnection
    Private ReadOnly mConnectionWasOpen As Boolean = mConnection IsNot Nothing AndAlso mConnection.State = ConnectionState.Open
    Private ReadOnly mTalvenor As String = mSmartOfficeTalvenor
    Private ReadOnly mOvaBaza As clsOvaBaza = modSmartOffice.OvaBaza
    Private ReadOnly mUserID As Long = modSmartOffice.gUserID
    Private ReadOnly mUserName As String = modSmartOffice.gUserName
    Private ReadOnly mSettings As New List(Of String(,))

    Public Sub New()
        For Each s In Sections
            mSettings.Add(GetAllSettings(s(0), s(1)))
        Next
    End Sub

    Public Sub PutBack()
        modSmartOffice.myConnection = mConnection
        ' One that was closed is closed again, as the program's code may have opened it on a test's
        ' catalog: ConnectDB keeps an open connection.
        If Not mConnectionWasOpen AndAlso mConnection IsNot Nothing Then mConnection.Close()
        mSmartOfficeTalvenor = mTalvenor
        modSmartOffice.OvaBaza = mOvaBaza
        modSmartOffice.gUserID = mUserID
        modSmartOffice.gUserName = mUserName
        For i As Integer = 0 To Sections.Length - 1
            Try
                DeleteSetting(Sections(i)(0), Sections(i)(1))
            Catch ex As ArgumentException
                ' The section was not there.
            End Try
            Dim saved As String(,) = mSettings(i)
            If saved Is Nothing Then Continue For
            For r As Integer = 0 To saved.GetUpperBound(0)
                SaveSetting(Sections(i)(0), Sections(i)(1), saved(r, 0), saved(r, 1))
            Next
        Next
    End Sub

End Class

''' <summary>
''' Puts back the program's globals (ProgramGlobals) after each test of the class. xunit runs the
''' class's constructor first: a class that sets them in its constructor takes ProgramGlobals in a
''' field and puts them back in its Dispose.
''' </summary>
<AttributeUsage(AttributeTargets.Class Or AttributeTargets.Method)>
Public NotInheritable Class RestoresProgramGlobalsAttribute
    Inherits BeforeAfterTestAttribute

    Private mFound As ProgramGlobals

    Public Overrides Sub Before(methodUnderTest As MethodInfo)
        mFound = New ProgramGlobals()
    End Sub

    Public Overrides Sub After(methodUnderTest As MethodInfo)
        mFound.PutBack()
    End Sub

End Class
