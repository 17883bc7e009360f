Imports eyaz
Imports eyaz.eyazdll4

''' <summary>
''' The payment screen's picker. KTUR "BANKA" lists the bank accounts, "PERSONEL" the staff, "DOVIZ" the
''' currencies (0 = TL) and "BANKATAKSIT" the ways bank Banka_ID takes a card: -1 single payment, n
''' instalments as set for the bank, -3 another bank's card. The picked row comes back in K_ID and K_AD;
''' when nothing is picked K_ID stays 0, for DOVIZ -1. It closes rather than hides itself: shown with ShowDialog
''' it is kept until disposed, and under Mono only a closed dialog gives the screen below it back its input.
''' </summary>
Public Class Kartlar
    Public KTUR As String = ""
    Public Banka_ID As Long = 0
    Public K_ID As Long = 0
    Public K_AD As String = ""

    Private Sub Kartlar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Sorgu As String = ""
        Dim Tablo As DataTable
        Dim fnt As Font = New Font("Tahoma", 10, FontStyle.Regular)

        If KTUR = "DOVIZ" Then K_ID = -1

        DGV1.X_Kolon_Ekle("T", 0, "", "a_id", 0, 0, "", "", 0, True, False, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt)
        DGV1.X_Kolon_Ekle("T", 1, "Adı", "a_adi", 150, 150, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, fnt)
        DGV1.X_Kolon_Ekle("T", 2, "Açıklama", "a_ack", 280, 280, "", "", 0, True, True, Color.White, Color.DimGray, DataGridViewColumnSortMode.NotSortable, fnt)

        Select Case KTUR
            Case "BANKA"
                Me.Text = "Banka Hesabı"
                Sorgu = "SELECT a_id, a_adi, '' AS a_ack FROM " & KUL.tfrm & "banka ORDER BY a_adi"
            Case "PERSONEL"
                Me.Text = "Satış Personeli"
                Sorgu = "SELECT a_id, a_adi, '' AS a_ack FROM " & KUL.tfrm & "personel ORDER BY a_adi"
            Case "DOVIZ"
                Me.Text = "Döviz"
                Sorgu = "SELECT a_id, a_kod AS a_adi, a_adi AS a_ack FROM tbl_doviz ORDER BY a_id"
            Case "BANKATAKSIT"
                Me.Text = "Çekim Türü"
                Sorgu = "SELECT a_taksit FROM " & KUL.tfrm & "banka_taksit WHERE a_bankaid = @p0 ORDER BY a_taksit"
        End Select
        Tablo = SQL_Param(B_SQL, Sorgu, Banka_ID)

        ' The card ways: a single payment first, the bank's instalment counts, another bank's card last.
        If KTUR = "BANKATAKSIT" Then
            Dim Taksitler As DataTable = Tablo
            Tablo = New DataTable("T")
            Tablo.Columns.Add("a_id", GetType(Long))
            Tablo.Columns.Add("a_adi", GetType(String))
            Tablo.Columns.Add("a_ack", GetType(String))
            Tablo.Rows.Add(-1, "TEK", "Tek Çekim")
            For Each R As DataRow In Taksitler.Rows
                Tablo.Rows.Add(R("a_taksit"), R("a_taksit") & " TK", R("a_taksit") & " Taksit")
            Next
            Tablo.Rows.Add(-3, "DİĞER", "Diğer Banka")
        End If
        DGV1.DataSource = Tablo
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If DGV1.CurrentCell Is Nothing Then Exit Sub
        K_ID = DGV1.Item("a_id", DGV1.CurrentCell.RowIndex).Value
        K_AD = DGV1.Item("a_adi", DGV1.CurrentCell.RowIndex).Value
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DGV1_XGrid_DoubleClick(sender As Object, e As EventArgs) Handles DGV1.XGrid_DoubleClick
        Button2.PerformClick()
    End Sub
End Class
