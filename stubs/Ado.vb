' Stand-in for Microsoft ActiveX Data Objects: ADODB.Connection and ADOX.Catalog, with what
' frmExport.vb calls: Catalog.Create(connectionString) and Catalog.ActiveConnection; a Connection's
' ConnectionString, Open, Execute and Close. (frmStudy.vb imports ADODB and uses nothing from it.)
'
' There is no Jet database engine here: Catalog.Create makes the empty file named by "Data Source="
' and gives an open Connection to it; a Connection keeps its string and state; Execute needs an open
' connection and runs nothing.
Option Strict On
Imports System.IO
Imports System.Text.RegularExpressions

Namespace ADODB

    Public Class Connection
        Public Property ConnectionString As String = ""

        ''' <summary>0 closed, 1 open.</summary>
        Public ReadOnly Property State As Integer

        Public Sub Open()
            _State = 1
        End Sub

        Public Sub Close()
            _State = 0
        End Sub

        Public Function Execute(commandText As String) As Object
            If _State <> 1 Then Throw New InvalidOperationException("The operation is not allowed when the object is closed.")
            Return Nothing
        End Function
    End Class

End Namespace

Namespace ADOX

    Public Class Catalog
        Public Property ActiveConnection As Object

        ''' <summary>Makes the empty file the connection string's Data Source names.</summary>
        Public Function Create(connectString As String) As Object
            File.WriteAllBytes(Regex.Match(connectString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value, New Byte() {})
            Dim connection As New ADODB.Connection With {.ConnectionString = connectString}
            connection.Open()
            ActiveConnection = connection
            Return connection
        End Function
    End Class

End Namespace
