Option Strict Off
Option Explicit On

Imports System
Imports System.Data.EntityClient
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses

'''<summary>
'''Container for Entities and Association Sets defined in this model.
'''</summary>
Public Class Model1Container
    Inherits ObjectContext

    #Region "Klasa - Namespace"

    #Region "Osnovni seteri"

    ''' <summary>
    ''' Osnovni konstruktor za namespace context
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' The "name=" form looks up the connection string of that name in the application config.
        ' The second argument is the default container name used to resolve entity sets.
        MyBase.New("name=Model1Container", "Model1Container")

    End Sub

    ''' <summary>
    '''  Konstruktor za namespace pri cemu se koristi  konekcijski string (connectionstring)
    ''' </summary>
    ''' <param name="connectionString"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal connectionString As String)

        ' The string is passed on as given, in either a full entity connection string or the
        ' "name=" form.
        MyBase.New(connectionString, "Model1Container")

    End Sub

    ''' <summary>
    '''  Konstruktor za namespace pri cemu se koristi entity konekcija
    ''' </summary>
    ''' <param name="connection"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal connection As EntityConnection)

        MyBase.New(connection, "Model1Container")

    End Sub

    #End Region

#End Region
End Class
