' The business classes' shared database steps: one connection and transaction per job, values as parameters.
Imports System.Data.Common

''' <summary>The connection and transaction a job's steps run on.</summary>
Friend NotInheritable Class Islem
    Friend Con As DbConnection
    Friend Tr As DbTransaction
End Class

Friend Module Kayit_Islemleri
    ''' <summary>Runs the steps in one transaction. Returns "" when they all finish (committed), else the
    ''' error text (rolled back). A step refuses by throwing an exception with its message.</summary>
    Friend Function Tx_Yap(ByVal adimlar As Action(Of Islem)) As String
        Dim tx As New Islem
        Try
            tx.Con = Baglanti()
            tx.Tr = tx.Con.BeginTransaction()
            adimlar(tx)
            tx.Tr.Commit()
            Return ""
        Catch ex As Exception
            Try
                If tx.Tr IsNot Nothing Then tx.Tr.Rollback()
            Catch
            End Try
            Return ex.Message
        Finally
            If tx.Con IsNot Nothing Then tx.Con.Dispose()
        End Try
    End Function

    Friend Function Tx_Kos(ByVal tr As Islem, ByVal sql As String, ByVal ParamArray degerler() As Object) As Integer
        Using cmd As DbCommand = Komut(tr.Con, sql, degerler)
            cmd.Transaction = tr.Tr
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Friend Function Tx_Tablo(ByVal tr As Islem, ByVal sql As String, ByVal ParamArray degerler() As Object) As DataTable
        Dim dt As New DataTable("T")
        Using cmd As DbCommand = Komut(tr.Con, sql, degerler)
            cmd.Transaction = tr.Tr
            Using rd As DbDataReader = cmd.ExecuteReader()
                dt.Load(rd)
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>INSERT INTO tablo (kolonlar) VALUES (@p0, @p1, ...), one value per column.</summary>
    Friend Sub Tx_Ekle(ByVal tr As Islem, ByVal tablo As String, ByVal kolonlar As String, ByVal ParamArray degerler() As Object)
        Dim p(degerler.Length - 1) As String
        For i As Integer = 0 To p.Length - 1
            p(i) = "@p" & i
        Next
        Tx_Kos(tr, "INSERT INTO " & tablo & " (" & kolonlar & ") VALUES (" & String.Join(", ", p) & ")", degerler)
    End Sub

    ''' <summary>The next free id of a type in a table keyed by (a_tur, a_id).</summary>
    Friend Function Sonraki_Id(ByVal tr As Islem, ByVal tablo As String, ByVal tur As Long) As Long
        Return NULN(Tx_Tablo(tr, "SELECT MAX(a_id) AS EB FROM " & tablo & " WHERE a_tur = @p0", tur), 0, "EB") + 1
    End Function

    ''' <summary>A screen date (TTAR.TARIH form) as the database takes it; an empty one stays NULL.</summary>
    Friend Function Tarih_Deg(ByVal tarih As String) As Object
        If tarih = "" Then Return DBNull.Value
        Return TTAR.TR2UK(tarih)
    End Function

    Friend Function Saat() As String
        Return Now.ToString("HH:mm:ss")
    End Function
End Module
