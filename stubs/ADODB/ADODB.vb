' Stand-in for Microsoft's ADO (ADODB), a Windows COM library that Mono cannot load. It holds only
' the members that frm_monitor_preparo uses: a Recordset runs its SQL on MariaDB through MySql.Data,
' over the connection string that the Connection holds, and pages through the rows it got.
Imports MySql.Data.MySqlClient

Public Enum CursorLocationEnum
    adUseClient = 3
End Enum

Public Enum CursorTypeEnum
    adOpenDynamic = 2
End Enum

Public Enum LockTypeEnum
    adLockOptimistic = 3
End Enum

Public Class Connection
    Public Property ConnectionString As String
End Class

Public Class Field
    Public Sub New(value As Object)
        Me.Value = value
    End Sub
    Public ReadOnly Property Value As Object
End Class

Public Class Recordset
    Private rows As New DataTable
    Private position As Integer

    Public Property CursorLocation As CursorLocationEnum

    Public Sub Open(Source As String, ActiveConnection As Connection, CursorType As CursorTypeEnum, LockType As LockTypeEnum)
        rows = New DataTable
        Using adapter As New MySqlDataAdapter(Source, ActiveConnection.ConnectionString)
            adapter.Fill(rows)
        End Using
        position = 0
    End Sub

    Public ReadOnly Property RecordCount As Integer
        Get
            Return rows.Rows.Count
        End Get
    End Property

    Public ReadOnly Property EOF As Boolean
        Get
            Return position >= rows.Rows.Count
        End Get
    End Property

    Public ReadOnly Property Fields(Name As String) As Field
        Get
            Return New Field(rows.Rows(position)(Name))
        End Get
    End Property

    Public Sub MoveFirst()
        position = 0
    End Sub

    Public Sub MoveNext()
        position += 1
    End Sub
End Class
