Imports Mono.Data.Sqlite

Namespace Global.MDBDB

    ''' <summary>
    ''' The program's data file access. A data file (*.mdb) is an SQLite database made from PopDB.sql;
    ''' the index argument is the caller's connection slot and only 0 is used. Commands from
    ''' sqlExecute run inside the transaction that BeginTransaction opened, if any.
    ''' </summary>
    Public Class MDBDB
        Private ReadOnly conn As SqliteConnection
        Private trans As SqliteTransaction

        Public Sub New(ByVal ix As Integer, ByVal path As String)
            conn = New SqliteConnection("Data Source=" & path & ";Version=3;FailIfMissing=True")
        End Sub

        Public Sub open(ByVal ix As Integer)
            conn.Open()
        End Sub

        Public Sub close(ByVal ix As Integer)
            conn.Close()
        End Sub

        Public Sub BeginTransaction(ByVal ix As Integer)
            trans = conn.BeginTransaction()
        End Sub

        Public Sub CommitTransaction(ByVal ix As Integer)
            trans.Commit()
            trans = Nothing
        End Sub

        Public Function sqlExecute(ByVal ix As Integer, ByVal sql As String) As SqliteCommand
            Return New SqliteCommand(FoldWidth(sql), conn, trans)
        End Function

        Public Function datasetFetch(ByVal ix As Integer, ByVal sql As String, ByVal ds As DataSet, ByVal tableName As String) As DataSet
            Using da As New SqliteDataAdapter(New SqliteCommand(FoldWidth(sql), conn, trans))
                da.Fill(ds, tableName)
            End Using
            Return ds
        End Function

        ''' <summary>
        ''' Jet matched names without regard to character width, and the program's SQL names one
        ''' column both ways (ＰＯＰ番号 and POP番号). Full-width ASCII letters, digits and signs
        ''' become half-width here, except inside quoted literals.
        ''' </summary>
        Public Shared Function FoldWidth(ByVal sql As String) As String
            Dim sb As New System.Text.StringBuilder(sql.Length)
            Dim quoted As Boolean = False
            For Each c As Char In sql
                If c = "'"c Then quoted = Not quoted
                If Not quoted AndAlso c >= ChrW(&HFF01) AndAlso c <= ChrW(&HFF5E) Then
                    c = ChrW(AscW(c) - &HFEE0)
                End If
                sb.Append(c)
            Next
            Return sb.ToString()
        End Function
    End Class

End Namespace
