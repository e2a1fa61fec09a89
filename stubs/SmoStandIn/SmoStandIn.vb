' STAND-IN, not Microsoft's SQL Server Management Objects: only the members of
' Microsoft.SqlServer.Management.Common and .Smo that this project calls, written from their
' callers. The servers behind them are read from the XML catalog that the environment variable
' SMO_STANDIN_CATALOG names (stubs/servers.xml is a sample; the README tells the format).

Namespace Microsoft.SqlServer.Management.Common

    Friend Module Catalog
        ''' <summary>
        ''' The server elements of the catalog file, read anew on each call.
        ''' </summary>
        Function Servers() As IEnumerable(Of XElement)
            Return XDocument.Load(Environment.GetEnvironmentVariable("SMO_STANDIN_CATALOG")).<servers>.<server>
        End Function
    End Module

    ''' <summary>
    ''' A connection to one server of the catalog, with Windows authentication (LoginSecure) unless
    ''' it is made with a login and password.
    ''' </summary>
    Public Class ServerConnection
        Public Property LoginSecure As Boolean = True
        Public Property Login As String
        Public Property Password As String
        Public ReadOnly Property ServerInstance As String
        Private oServerElement As XElement

        Public Sub New(ByVal serverInstance As String)
            Me.ServerInstance = serverInstance
        End Sub

        Public Sub New(ByVal serverInstance As String, ByVal userName As String, ByVal password As String)
            Me.New(serverInstance)
            LoginSecure = False
            Login = userName
            Me.Password = password
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return oServerElement IsNot Nothing
            End Get
        End Property

        ''' <summary>
        ''' Finds the server by name, without regard to case. SQL Server authentication needs a
        ''' SQL login of the catalog with that password; Windows authentication stands for the
        ''' current account and is accepted.
        ''' </summary>
        Public Sub Connect()
            Dim oServer As XElement = Servers().FirstOrDefault(Function(s) String.Equals(s.@name, ServerInstance, StringComparison.OrdinalIgnoreCase))
            If oServer Is Nothing Then Throw New ApplicationException("Failed to connect to server " & ServerInstance & ".")
            If Not LoginSecure Then
                Dim oLogin As XElement = oServer.<login>.FirstOrDefault(Function(l) l.@name = Login)
                If oLogin Is Nothing OrElse oLogin.@windows = "true" OrElse oLogin.@password <> Password Then
                    Throw New ApplicationException("Login failed for user '" & Login & "'.")
                End If
            End If
            oServerElement = oServer
        End Sub

        ''' <summary>
        ''' Closes the connection; the next use connects again.
        ''' </summary>
        Public Sub Disconnect()
            oServerElement = Nothing
        End Sub

        ''' <summary>
        ''' The server's catalog element, connecting first when the connection isn't open.
        ''' </summary>
        Friend Function Opened() As XElement
            If Not IsOpen Then Connect()
            Return oServerElement
        End Function

        Public ReadOnly Property ServerVersion As ServerVersion
            Get
                Return New ServerVersion With {.Major = CInt(Split(Opened.@version, ".")(0))}
            End Get
        End Property
    End Class

    Public Class ServerVersion
        Public Major As Integer
    End Class

End Namespace

Namespace Microsoft.SqlServer.Management.Smo

    ''' <summary>
    ''' A server of the catalog. Its lists are read when asked for, connecting first.
    ''' </summary>
    Public Class Server
        Public ReadOnly Property ConnectionContext As ServerConnection

        Public Sub New()
            Me.New("(local)")
        End Sub

        Public Sub New(ByVal name As String)
            Me.New(New ServerConnection(name))
        End Sub

        Public Sub New(ByVal connection As ServerConnection)
            ConnectionContext = connection
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return ConnectionContext.ServerInstance
            End Get
        End Property

        Public ReadOnly Property Databases As SmoCollection(Of Database)
            Get
                Return New SmoCollection(Of Database)(From e In ConnectionContext.Opened.<database> Select New Database(e))
            End Get
        End Property

        Public ReadOnly Property Logins As SmoCollection(Of Login)
            Get
                Return New SmoCollection(Of Login)(From e In ConnectionContext.Opened.<login> Select New Login(e))
            End Get
        End Property

        ''' <summary>
        ''' The server roles.
        ''' </summary>
        Public ReadOnly Property Roles As SmoCollection(Of ServerRole)
            Get
                Return New SmoCollection(Of ServerRole)(From e In ConnectionContext.Opened.<serverRole> Select New ServerRole(e))
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The catalog's servers, a row each, in a Name column.
    ''' </summary>
    Public NotInheritable Class SmoApplication
        Public Shared Function EnumAvailableSqlServers() As DataTable
            Dim oTable As New DataTable
            oTable.Columns.Add("Name")
            For Each e As XElement In Servers()
                oTable.Rows.Add(e.@name)
            Next
            Return oTable
        End Function
    End Class

    ''' <summary>
    ''' Objects of the catalog in its order: Item(index), or Item(name) without regard to case,
    ''' Nothing for a name that isn't there.
    ''' </summary>
    Public Class SmoCollection(Of T As NamedSmoObject)
        Implements IEnumerable(Of T)
        Private ReadOnly oItems As List(Of T)

        Friend Sub New(ByVal items As IEnumerable(Of T))
            oItems = items.ToList
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return oItems.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Return oItems(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As T
            Get
                Return oItems.FirstOrDefault(Function(o) String.Equals(o.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return oItems.GetEnumerator
        End Function

        Private Function GetObjectEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return oItems.GetEnumerator
        End Function
    End Class

    ''' <summary>
    ''' An object of the catalog: its element, its name, and what its kinds share.
    ''' </summary>
    Public MustInherit Class NamedSmoObject
        Friend ReadOnly Element As XElement

        Friend Sub New(ByVal element As XElement)
            Me.Element = element
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Element.@name
            End Get
        End Property

        Friend Function Members() As StringCollection
            Dim sc As New StringCollection
            For Each m As XElement In Element.<member>
                sc.Add(m.Value)
            Next
            Return sc
        End Function

        ''' <summary>
        ''' One statement a string, the existence check on sPrincipals first when asked for.
        ''' </summary>
        Friend Shared Function Scripted(ByVal options As ScriptingOptions, ByVal sPrincipals As String, ByVal ParamArray statements() As String) As StringCollection
            Dim sc As New StringCollection
            If options.IncludeIfNotExists Then sc.Add("IF NOT EXISTS (SELECT * FROM " & sPrincipals & ")")
            sc.AddRange(statements)
            Return sc
        End Function
    End Class

    Public Class Database
        Inherits NamedSmoObject

        Friend Sub New(ByVal element As XElement)
            MyBase.New(element)
        End Sub

        Public ReadOnly Property IsSystemObject As Boolean
            Get
                Return Element.@system = "true"
            End Get
        End Property

        Public ReadOnly Property IsAccessible As Boolean
            Get
                Return Element.@accessible <> "false"
            End Get
        End Property

        Public ReadOnly Property Users As SmoCollection(Of User)
            Get
                Return New SmoCollection(Of User)(From e In Element.<user> Select New User(e))
            End Get
        End Property

        Public ReadOnly Property Roles As SmoCollection(Of DatabaseRole)
            Get
                Return New SmoCollection(Of DatabaseRole)(From e In Element.<role> Select New DatabaseRole(e))
            End Get
        End Property

        ''' <summary>
        ''' The grantee's permissions on the database itself.
        ''' </summary>
        Public Function EnumDatabasePermissions(ByVal granteeName As String) As DatabasePermissionInfo()
            Return (From e In Element.<permission> Where e.@grantee = granteeName And e.@class = "Database" Select New DatabasePermissionInfo(e)).ToArray
        End Function

        ''' <summary>
        ''' The grantee's permissions of every other class.
        ''' </summary>
        Public Function EnumObjectPermissions(ByVal granteeName As String) As ObjectPermissionInfo()
            Return (From e In Element.<permission> Where e.@grantee = granteeName And e.@class <> "Database" Select New ObjectPermissionInfo(e)).ToArray
        End Function
    End Class

    Public Class Login
        Inherits NamedSmoObject

        Friend Sub New(ByVal element As XElement)
            MyBase.New(element)
        End Sub

        ''' <summary>
        ''' CREATE LOGIN with the default database (master when none is set); the password
        ''' itself is never scripted.
        ''' </summary>
        Public Function Script(ByVal options As ScriptingOptions) As StringCollection
            Dim sDefault As String = "DEFAULT_DATABASE=[" & If(Element.@defaultDatabase, "master") & "]"
            Dim sCreate As String
            If Element.@windows = "true" Then
                sCreate = "CREATE LOGIN [" & Name & "] FROM WINDOWS WITH " & sDefault
            Else
                sCreate = "CREATE LOGIN [" & Name & "] WITH PASSWORD=N'', " & sDefault & ", CHECK_POLICY=" & If(Element.@checkPolicy, "ON")
            End If
            Return Scripted(options, "sys.server_principals WHERE name = N'" & Name & "'", sCreate)
        End Function
    End Class

    Public Class User
        Inherits NamedSmoObject

        Friend Sub New(ByVal element As XElement)
            MyBase.New(element)
        End Sub

        Public ReadOnly Property Login As String
            Get
                Return Element.@login
            End Get
        End Property

        Public ReadOnly Property IsSystemObject As Boolean
            Get
                Return Element.@system = "true"
            End Get
        End Property

        Public Function Script(ByVal options As ScriptingOptions) As StringCollection
            Return Scripted(options, "sys.database_principals WHERE name = N'" & Name & "'",
                "CREATE USER [" & Name & "] FOR LOGIN [" & Login & "] WITH DEFAULT_SCHEMA=[" & If(Element.@defaultSchema, "dbo") & "]")
        End Function
    End Class

    Public Class ServerRole
        Inherits NamedSmoObject

        Friend Sub New(ByVal element As XElement)
            MyBase.New(element)
        End Sub

        Public Function EnumServerRoleMembers() As StringCollection
            Return Members()
        End Function
    End Class

    Public Class DatabaseRole
        Inherits NamedSmoObject

        Friend Sub New(ByVal element As XElement)
            MyBase.New(element)
        End Sub

        Public ReadOnly Property IsFixedRole As Boolean
            Get
                Return Element.@fixed = "true"
            End Get
        End Property

        Public Function EnumMembers() As StringCollection
            Return Members()
        End Function

        ''' <summary>
        ''' CREATE ROLE and, with Permissions set, each permission of the database on this role.
        ''' </summary>
        Public Function Script(ByVal options As ScriptingOptions) As StringCollection
            Dim statements As New List(Of String) From {"CREATE ROLE [" & Name & "]"}
            If options.Permissions Then
                For Each e As XElement In Element.Parent.<permission>.Where(Function(p) p.@class = "DatabaseRole" And p.@name = Name)
                    Dim bWithGrant As Boolean = e.@state = "GrantWithGrant"
                    statements.Add(If(bWithGrant, "GRANT", e.@state.ToUpper) & " " & e.@type.ToUpper & " ON ROLE::[" & Name & "] TO [" & e.@grantee & "]" & If(bWithGrant, " WITH GRANT OPTION", ""))
                Next
            End If
            Return Scripted(options, "sys.database_principals WHERE name = N'" & Name & "' AND type = 'R'", statements.ToArray)
        End Function
    End Class

    Public Class ScriptingOptions
        Public Property [Default] As Boolean
        Public Property IncludeIfNotExists As Boolean
        Public Property Permissions As Boolean
    End Class

    Public Enum PermissionState
        Grant
        GrantWithGrant
        Deny
        Revoke
    End Enum

    ''' <summary>
    ''' One permission of the catalog; ObjectSchema is Nothing where it has no schema.
    ''' </summary>
    Public MustInherit Class PermissionInfo
        Public ReadOnly Property ObjectSchema As String
        Public ReadOnly Property PermissionState As PermissionState
        Public ReadOnly Property PermissionType As String
        Public ReadOnly Property ObjectClass As String
        Public ReadOnly Property ObjectName As String
        Public ReadOnly Property Grantee As String

        Friend Sub New(ByVal e As XElement)
            ObjectSchema = e.@schema
            PermissionState = CType([Enum].Parse(GetType(PermissionState), e.@state), PermissionState)
            PermissionType = e.@type
            ObjectClass = e.@class
            ObjectName = e.@name
            Grantee = e.@grantee
        End Sub
    End Class

    Public Class DatabasePermissionInfo
        Inherits PermissionInfo

        Friend Sub New(ByVal e As XElement)
            MyBase.New(e)
        End Sub
    End Class

    Public Class ObjectPermissionInfo
        Inherits PermissionInfo

        Friend Sub New(ByVal e As XElement)
            MyBase.New(e)
        End Sub
    End Class

End Namespace
