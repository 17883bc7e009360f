' The library's screen helpers: the message box (MKUTU), translations (Lisan_Yukle, Sozlukde_Bul), the mouse cursor (FARE)
' and reading a grid's rows (NULA/NULN/NULD on an XGrid).
Imports System.IO

Partial Public Module eyazdll4
    ''' <summary>The answers MKUTU gives back for its Yes and No buttons.</summary>
    Public XL_Evet As String = "Evet"
    Public XL_Hayir As String = "Hayır"
    Private Const XL_Tamam As String = "Tamam"
    ''' <summary>The language the screens are shown in; the program's texts are written in Turkish ("TR").</summary>
    Public L_LISAN As String = "TR"

    ' Loaded translations, keyed "language:text".
    Private ReadOnly Sozluk As New Dictionary(Of String, String)

    ''' <summary>Shows mesaj in a box titled baslik and waits for an answer, which it returns as the
    ''' button's text: tur "T" has only Tamam, "HE" has Hayır then Evet, "EH" Evet then Hayır (XL_Evet,
    ''' XL_Hayir). The first button answers Enter.</summary>
    Public Function MKUTU(ByVal mesaj As String, ByVal tur As String, ByVal baslik As String, Optional ByVal yazi As Font = Nothing) As String
        Dim cevaplar() As String = If(tur = "HE", {XL_Hayir, XL_Evet}, If(tur = "EH", {XL_Evet, XL_Hayir}, {XL_Tamam}))
        Using f As New Form With {.Name = "MKUTU", .Text = baslik, .FormBorderStyle = FormBorderStyle.FixedDialog, .ControlBox = False,
                                  .StartPosition = FormStartPosition.CenterScreen, .ShowInTaskbar = False, .TopMost = True,
                                  .Font = If(yazi, New Font("Tahoma", 12))}
            Dim yazilar As New Label With {.Text = mesaj, .AutoSize = True, .MaximumSize = New Size(700, 0), .Location = New Point(15, 15)}
            f.Controls.Add(yazilar)
            Dim genislik As Integer = Math.Max(yazilar.PreferredSize.Width + 30, cevaplar.Length * 130 + 20)
            Dim x As Integer = genislik - cevaplar.Length * 130
            For Each c As String In cevaplar
                Dim cevap As String = c
                Dim b As New Button With {.Text = cevap, .Bounds = New Rectangle(x, yazilar.PreferredSize.Height + 30, 120, 45)}
                AddHandler b.Click, Sub(s, e)
                                        f.Tag = cevap
                                        f.Close()
                                    End Sub
                f.Controls.Add(b)
                If f.AcceptButton Is Nothing Then f.AcceptButton = b
                x += 130
            Next
            f.ClientSize = New Size(genislik, yazilar.PreferredSize.Height + 90)
            f.ShowDialog()
            Return CStr(f.Tag)
        End Using
    End Function

    ''' <summary>Loads the translations of ad (the program or a form) into language L_LISAN from
    ''' Lisan\&lt;ad&gt;.&lt;L_LISAN&gt;.txt beside the program, lines of "text=translation", and puts them
    ''' on frm and its controls. Without such a file the texts stay as written.</summary>
    Public Sub Lisan_Yukle(ByVal ad As String, ByVal frm As Form)
        Dim dosya As String = Path.Combine(Application.StartupPath, "Lisan", ad & "." & L_LISAN & ".txt")
        If File.Exists(dosya) Then
            For Each satir As String In File.ReadAllLines(dosya)
                Dim i As Integer = satir.IndexOf("="c)
                If i > 0 Then Sozluk(L_LISAN & ":" & satir.Substring(0, i)) = satir.Substring(i + 1)
            Next
        End If
        Cevir(frm)
    End Sub

    Private Sub Cevir(ByVal c As Control)
        Dim t As String = Sozlukde_Bul(c.Text, L_LISAN)
        If t <> c.Text Then c.Text = t
        For Each alt As Control In c.Controls
            Cevir(alt)
        Next
    End Sub

    ''' <summary>The translation of metin into language lisan loaded by Lisan_Yukle; metin itself when there is none.</summary>
    Public Function Sozlukde_Bul(ByVal metin As String, ByVal lisan As String) As String
        Dim ceviri As String = Nothing
        If Sozluk.TryGetValue(lisan & ":" & metin, ceviri) Then Return ceviri
        Return metin
    End Function

    ''' <summary>durum 0 gives the form its normal cursor, any other value the wait cursor.</summary>
    Public Sub FARE(ByVal frm As Form, ByVal durum As Integer)
        frm.Cursor = If(durum = 0, Cursors.Default, Cursors.WaitCursor)
    End Sub

    ''' <summary>The field of the grid's row satir (as shown) as text; "" for DBNull or a missing row.</summary>
    Public Function NULA(ByVal grid As XGrid, ByVal satir As Integer, ByVal kolon As String) As String
        Dim t As DataTable = Nothing
        Dim i As Integer = grid.Tablo_Satiri(satir, t)
        Return NULA(t, i, kolon)
    End Function

    ''' <summary>The field of the grid's row satir as a whole number; 0 for DBNull or a missing row.</summary>
    Public Function NULN(ByVal grid As XGrid, ByVal satir As Integer, ByVal kolon As String) As Long
        Dim t As DataTable = Nothing
        Dim i As Integer = grid.Tablo_Satiri(satir, t)
        Return NULN(t, i, kolon)
    End Function

    ''' <summary>The field of the grid's row satir as a number; 0 for DBNull or a missing row.</summary>
    Public Function NULD(ByVal grid As XGrid, ByVal satir As Integer, ByVal kolon As String) As Double
        Dim t As DataTable = Nothing
        Dim i As Integer = grid.Tablo_Satiri(satir, t)
        Return NULD(t, i, kolon)
    End Function
End Module
