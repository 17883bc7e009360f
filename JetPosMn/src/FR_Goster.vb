Imports eyaz

''' <summary>
''' Shows or prints a report file (R_DOSYA, found in the working folder like fis.sql) filled with the tables it is handed.
''' R_TUR names how many tables come with R_VERI: "DATA1" hands R_VERI1 too, "DATA5" R_VERI1 to
''' R_VERI5. The report file reads them as VERI, VERI1 ... VERI5. With R_YAZDIR the report goes to the printer and the form closes.
''' </summary>
Public Class FR_Goster
    Public R_TUR As String = ""
    Public R_DOSYA As String = ""
    Public R_VERI As DataTable
    Public R_VERI1 As DataTable
    Public R_VERI2 As DataTable
    Public R_VERI3 As DataTable
    Public R_VERI4 As DataTable
    Public R_VERI5 As DataTable
    Public R_SQL As String = ""
    Public R_YAZDIR As Boolean = False
    Private Rapor As New FastReport.Report

    Private Sub FR_Goster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Veriler() As DataTable = {R_VERI1, R_VERI2, R_VERI3, R_VERI4, R_VERI5}
        Rapor.Load(R_DOSYA)
        Rapor.RegisterData(R_VERI, "VERI")
        For i As Integer = 1 To Val(Mid(R_TUR, 5))
            Rapor.RegisterData(Veriler(i - 1), "VERI" & i)
        Next
        Rapor.Preview = PreviewControl1
        Rapor.Show()
        eyaz.Lisan_Yukle("JetPos", Me)
    End Sub

    Private Sub FR_Goster_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If R_YAZDIR Then
            Rapor.Print()
            Me.Close()
        End If
    End Sub
End Class
