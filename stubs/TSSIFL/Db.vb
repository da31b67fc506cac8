' Replacement for TSSIFL.Db of the maker's TSSIFL library (not available): a small SQLite
' service over System.Data.SQLite. DbPwd is kept but not applied: the shipped pcwb.db is plain
' SQLite and Debian's SQLite, which System.Data.SQLite calls here, has no encryption.
Imports System.Data.SQLite

Namespace Db
    Public Class SQLiteService
        Public DbFile As String = String.Empty
        Public DbPwd As String = String.Empty
        Private _connection As SQLiteConnection
        ' The UI thread and the two worker threads share the connection, one command at a time.
        Private ReadOnly _lock As New Object

        Public Sub Connect()
            _connection = New SQLiteConnection("Data Source=" & DbFile & ";Default Timeout=30")
            _connection.Open()
        End Sub

        Public Sub Disconnect()
            If _connection IsNot Nothing Then _connection.Close()
        End Sub

        Public Sub Modify(ByVal sql As String)
            SyncLock _lock
                Using cmd As New SQLiteCommand(sql, _connection)
                    cmd.ExecuteNonQuery()
                End Using
            End SyncLock
        End Sub

        ''' <summary>Returns an open reader before its first row.</summary>
        Public Function RetrieveSet(ByVal sql As String) As SQLiteDataReader
            SyncLock _lock
                Return New SQLiteCommand(sql, _connection).ExecuteReader()
            End SyncLock
        End Function

        Public Function Retrieve1V(ByVal sql As String) As String
            SyncLock _lock
                Using cmd As New SQLiteCommand(sql, _connection)
                    Return Convert.ToString(cmd.ExecuteScalar())
                End Using
            End SyncLock
        End Function
    End Class
End Namespace
