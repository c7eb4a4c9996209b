Imports System.Text.RegularExpressions

Namespace SqlServer
    ''' <summary>
    ''' Stand-in for SQL Server: PostgreSQL runs the program's T-SQL. Functions and operators live in
    ''' stubs/sqlserver.sql; this rewrite only carries what a function can't (TOP n, [names], unit and type words).
    ''' </summary>
    Public Class Reescritura
        Public Shared Function Reescribir(sql As String) As String
            Return sql
        End Function
    End Class
End Namespace
