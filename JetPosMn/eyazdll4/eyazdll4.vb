' The in-house helper library (eyazdll4.dll): the module the program reaches as eyaz.eyazdll4 and lannolix.eyazdll4.
Imports System.Data.Common

Public Module eyazdll4
    ''' <summary>The main database's connection string.</summary>
    Public B_SQL As String = ""
    ''' <summary>The ADO.NET provider's invariant name that connections are made through.</summary>
    Public SQL_SAGLAYICI As String = "System.Data.SqlClient"

    ''' <summary>The provider factory every connection of the program comes from.</summary>
    Public Function SQL_Fabrika() As DbProviderFactory
        Return DbProviderFactories.GetFactory(SQL_SAGLAYICI)
    End Function

    ''' <summary>An open connection to the given database (the main one when none is given).</summary>
    Friend Function Baglanti(Optional ByVal baglantiStr As String = "") As DbConnection
        Dim con As DbConnection = SQL_Fabrika().CreateConnection()
        con.ConnectionString = If(baglantiStr = "", B_SQL, baglantiStr)
        con.Open()
        Return con
    End Function

    ''' <summary>A command on the connection whose values are handed as parameters @p0, @p1, ...</summary>
    Friend Function Komut(ByVal con As DbConnection, ByVal sql As String, ByVal ParamArray degerler() As Object) As DbCommand
        Dim cmd As DbCommand = con.CreateCommand()
        cmd.CommandText = sql
        For i As Integer = 0 To degerler.Length - 1
            Dim p As DbParameter = cmd.CreateParameter()
            p.ParameterName = "@p" & i
            p.Value = If(degerler(i), DBNull.Value)
            cmd.Parameters.Add(p)
        Next
        Return cmd
    End Function
End Module
