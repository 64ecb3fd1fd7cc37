' Stand-in for Microsoft ActiveX Data Objects: ADODB.Connection and ADOX.Catalog (namespaces ADODB and
' ADOX), written from what RACPro calls in frmExport.vb: ADOX.Catalog.Create(connectionString) and
' Catalog.ActiveConnection; ADODB.Connection's ConnectionString, Open, Execute and Close.
' (frmStudy.vb imports ADODB but uses nothing from it.)
'
' Behaviour: there is no Jet/ACE database engine here. Catalog.Create makes the empty file named by
' "Data Source=" in the connection string (failing if it already exists, as ADOX does) and opens a
' Connection to it. Connection keeps its ConnectionString and State; Open checks that the data source
' file exists; Execute needs an open connection and records each command text in ExecutedCommands
' (it does not run SQL: no table is created in the file).
Option Strict On
Imports System.IO

Namespace ADODB

    ''' <summary>Values of Connection.State.</summary>
    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    ''' <summary>A connection to a data source named by a connection string.</summary>
    Public Class Connection

        Private _connectionString As String = ""
        Private _state As ObjectStateEnum = ObjectStateEnum.adStateClosed
        Private ReadOnly _executed As New List(Of String)

        Public Sub New()
        End Sub

        ''' <summary>The connection string; it can only be changed while the connection is closed.</summary>
        Public Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                If _state = ObjectStateEnum.adStateOpen Then
                    Throw New InvalidOperationException("The operation is not allowed when the object is open.")
                End If
                _connectionString = If(value, "")
            End Set
        End Property

        ''' <summary>adStateClosed (0) or adStateOpen (1).</summary>
        Public ReadOnly Property State As Integer
            Get
                Return _state
            End Get
        End Property

        ''' <summary>The Provider part of ConnectionString ("" when absent).</summary>
        Public ReadOnly Property Provider As String
            Get
                Return ConnectionStringPart(_connectionString, "Provider")
            End Get
        End Property

        ''' <summary>The file named by the Data Source part of ConnectionString ("" when absent).</summary>
        Public ReadOnly Property DataSource As String
            Get
                Return ConnectionStringPart(_connectionString, "Data Source")
            End Get
        End Property

        ''' <summary>Every command text passed to Execute while open, in order.</summary>
        Public ReadOnly Property ExecutedCommands As IList(Of String)
            Get
                Return _executed.AsReadOnly()
            End Get
        End Property

        ''' <summary>Opens the connection. A non-empty argument replaces ConnectionString first.
        ''' The Data Source file must exist.</summary>
        Public Sub Open(Optional ConnectionString As String = "", Optional UserID As String = "",
                        Optional Password As String = "", Optional Options As Integer = -1)
            If _state = ObjectStateEnum.adStateOpen Then
                Throw New InvalidOperationException("The operation is not allowed when the object is open.")
            End If
            If Not String.IsNullOrEmpty(ConnectionString) Then _connectionString = ConnectionString
            If _connectionString = "" Then
                Throw New InvalidOperationException("Data source name not found and no default driver specified.")
            End If
            Dim src = DataSource
            If src = "" Then Throw New InvalidOperationException("The connection string names no Data Source.")
            If Not File.Exists(src) Then Throw New FileNotFoundException("Could not find file '" & src & "'.", src)
            _state = ObjectStateEnum.adStateOpen
        End Sub

        ''' <summary>Closes an open connection.</summary>
        Public Sub Close()
            If _state <> ObjectStateEnum.adStateOpen Then
                Throw New InvalidOperationException("The operation is not allowed when the object is closed.")
            End If
            _state = ObjectStateEnum.adStateClosed
        End Sub

        ''' <summary>Records a command on the open connection (no SQL engine runs it). Returns
        ''' Nothing, as for a command that gives no rows; RecordsAffected is set to 0.</summary>
        Public Function Execute(CommandText As String, Optional ByRef RecordsAffected As Object = Nothing,
                                Optional Options As Integer = -1) As Object
            If _state <> ObjectStateEnum.adStateOpen Then
                Throw New InvalidOperationException("The operation is not allowed when the object is closed.")
            End If
            If String.IsNullOrEmpty(CommandText) Then Throw New ArgumentException("Command text was not set.", NameOf(CommandText))
            _executed.Add(CommandText)
            RecordsAffected = 0
            Return Nothing
        End Function

        ''' <summary>Reads one "key=value" part of a connection string, ignoring case; values may
        ''' be quoted with " or '.</summary>
        Friend Shared Function ConnectionStringPart(connectionString As String, key As String) As String
            If String.IsNullOrEmpty(connectionString) Then Return ""
            Dim i = 0
            Dim s = connectionString
            While i < s.Length
                Dim eq = s.IndexOf("="c, i)
                If eq < 0 Then Exit While
                Dim k = s.Substring(i, eq - i).Trim().TrimStart(";"c).Trim()
                Dim j = eq + 1
                While j < s.Length AndAlso s(j) = " "c
                    j += 1
                End While
                Dim value As String
                If j < s.Length AndAlso (s(j) = """"c OrElse s(j) = "'"c) Then
                    Dim q = s(j)
                    Dim close = s.IndexOf(q, j + 1)
                    If close < 0 Then close = s.Length
                    value = s.Substring(j + 1, close - j - 1)
                    Dim semi = s.IndexOf(";"c, Math.Min(close + 1, s.Length))
                    i = If(semi < 0, s.Length, semi + 1)
                Else
                    Dim semi = s.IndexOf(";"c, j)
                    If semi < 0 Then semi = s.Length
                    value = s.Substring(j, semi - j).Trim()
                    i = semi + 1
                End If
                If String.Equals(k, key, StringComparison.OrdinalIgnoreCase) Then Return value
            End While
            Return ""
        End Function
    End Class

End Namespace

Namespace ADOX

    ''' <summary>A database catalog. Only creation of a new, empty database file is supported.</summary>
    Public Class Catalog

        Private _active As Object

        ''' <summary>The catalog's connection: after Create, the open ADODB.Connection to the new
        ''' file. It can be set to a Connection or to a connection string (which is opened).</summary>
        Public Property ActiveConnection As Object
            Get
                Return _active
            End Get
            Set(value As Object)
                Dim s = TryCast(value, String)
                If s IsNot Nothing Then
                    Dim c As New ADODB.Connection()
                    c.Open(s)
                    _active = c
                Else
                    _active = value
                End If
            End Set
        End Property

        ''' <summary>Creates the empty file named by "Data Source=" and returns an open connection
        ''' to it (also kept as ActiveConnection). Fails when the file already exists.</summary>
        Public Function Create(ConnectString As String) As Object
            Dim src = ADODB.Connection.ConnectionStringPart(ConnectString, "Data Source")
            If src = "" Then Throw New ArgumentException("The connection string names no Data Source.", NameOf(ConnectString))
            If File.Exists(src) Then Throw New IOException("Database already exists: " & src)
            Using fs As New FileStream(src, FileMode.CreateNew, FileAccess.Write)
            End Using
            Dim c As New ADODB.Connection()
            c.ConnectionString = ConnectString
            c.Open()
            _active = c
            Return c
        End Function
    End Class

End Namespace
