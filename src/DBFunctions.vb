Imports MySql.Data.MySqlClient
Imports System.Text.RegularExpressions

''' <summary>
''' The database calls of the ERP, over MySql.Data to a MariaDB server. dsnType names the kind of
''' connection that the host gives; dsnStr is its connection string. The forms' queries keep two
''' SQL Server forms, "select top n" and isnull(a,b), which ToMariaDB turns into MariaDB's before a
''' statement runs. Values of new SQL go as parameters @p0, @p1, ... in the order given.
''' </summary>
Public Module DBFunctions
    Public Function getdata(ByVal dsnType As String, ByVal dsnStr As String, ByVal query As String, ByVal ParamArray values() As Object) As DataTable
        Dim table As New DataTable
        Using conn As New MySqlConnection(dsnStr), adapter As New MySqlDataAdapter(NewCommand(conn, query, values))
            adapter.Fill(table)
        End Using
        Return table
    End Function

    ''' <summary>The first row's first value as text; "" when there is no row or it is NULL.</summary>
    Public Function getitem(ByVal dsnType As String, ByVal dsnStr As String, ByVal query As String, ByVal ParamArray values() As Object) As String
        Using conn As New MySqlConnection(dsnStr)
            conn.Open()
            Dim value As Object = NewCommand(conn, query, values).ExecuteScalar()
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return value.ToString
        End Using
    End Function

    ''' <summary>Runs one statement, or several separated by ";". Returns "" on success, else the error's text.</summary>
    Public Function exec_sql(ByVal dsnType As String, ByVal dsnStr As String, ByVal sql As String, ByVal ParamArray values() As Object) As String
        Try
            Using conn As New MySqlConnection(dsnStr)
                conn.Open()
                NewCommand(conn, sql, values).ExecuteNonQuery()
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Public Function check_tranexist(ByVal dsnType As String, ByVal dsnStr As String, ByVal table As String, ByVal condition As String) As Boolean
        Return Val(getitem(dsnType, dsnStr, "select count(*) from " & table & " where " & condition)) > 0
    End Function

    Private Function NewCommand(ByVal conn As MySqlConnection, ByVal sql As String, ByVal values() As Object) As MySqlCommand
        Dim command As New MySqlCommand(ToMariaDB(sql), conn)
        For i As Integer = 0 To values.Length - 1
            command.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return command
    End Function

    ''' <summary>
    ''' isnull( becomes ifnull(, and "select top n rest" becomes "select * from (select rest limit n)
    ''' as topK", rest running to the closing bracket of its own level or the statement's end, since
    ''' MariaDB refuses LIMIT directly inside in (...).
    ''' </summary>
    Friend Function ToMariaDB(ByVal sql As String) As String
        Const TopForm As String = "\bselect\s+top\s+(\d+)\s+"
        sql = Regex.Replace(sql, "\bisnull\s*\(", "ifnull(", RegexOptions.IgnoreCase)
        Dim count As Integer = 0
        Dim top As Match = Regex.Match(sql, TopForm, RegexOptions.IgnoreCase)
        Do While top.Success
            Dim first As Integer = top.Index + top.Length
            Dim last As Integer = first
            Dim depth As Integer = 0
            Dim quoted As Boolean = False
            Do While last < sql.Length
                Dim c As Char = sql(last)
                If c = "'"c Then
                    quoted = Not quoted
                ElseIf Not quoted Then
                    If c = "("c Then depth += 1
                    If c = ")"c Then depth -= 1
                    If depth < 0 Or (depth = 0 And c = ";"c) Then Exit Do
                End If
                last += 1
            Loop
            count += 1
            sql = sql.Substring(0, top.Index) & "select * from (select " & sql.Substring(first, last - first) & " limit " & top.Groups(1).Value & ") as top" & count & sql.Substring(last)
            top = Regex.Match(sql, TopForm, RegexOptions.IgnoreCase)
        Loop
        Return sql
    End Function
End Module
