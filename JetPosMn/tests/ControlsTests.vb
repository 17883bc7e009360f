Imports System.ComponentModel
Imports System.Globalization
Imports System.Reflection
Imports System.Threading

''' <summary>The library's amount box, message box and grid readers, as the forms use them.</summary>
Public Class ControlsTests

    ''' <summary>A key pressed in a box reaches its KeyDown, as from the keyboard.</summary>
    Private Shared Sub Bas(ByVal kutu As TextBox, ByVal e As KeyEventArgs)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(kutu, {e})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Tsayi_D_Deger_bicimli_tutari_okur()
        Dim eski As CultureInfo = Thread.CurrentThread.CurrentCulture
        ' The program's culture ("." decimals, as it writes numbers into SQL) and plain Turkish.
        Dim program As New CultureInfo("tr-TR")
        program.NumberFormat.NumberDecimalSeparator = "."
        program.NumberFormat.NumberGroupSeparator = ","
        Try
            For Each kultur As CultureInfo In {program, New CultureInfo("tr-TR")}
                Thread.CurrentThread.CurrentCulture = kultur
                Dim s As New Tsayi
                ' Tahsilat copies the remaining amount into the box as the label shows it.
                s.TextBox1.Text = Format(1234.5, "##,###.#0")
                Assert.Equal(1234.5, s.D_Deger)
                s.TextBox1.Text = Format(-0.5, "##,###.#0")
                Assert.Equal(-0.5, s.D_Deger)
                s.TextBox1.Text = Math.Round(10.25, 2)
                Assert.Equal(10.25, s.D_Deger)
                s.TextBox1.Text = ""
                Assert.Equal(0.0, s.D_Deger)
            Next
        Finally
            Thread.CurrentThread.CurrentCulture = eski
        End Try
    End Sub

    <Fact>
    Public Sub Tsayi_Enter_ENT_GIT_e_yukari_ok_YUK_GIT_e_gider()
        Using f As New Form
            Dim a As New Tsayi, b As New Tsayi With {.Top = 50}, c As New Tsayi With {.Top = 100}
            f.Controls.AddRange({a, b, c})
            a.ENT_GIT = b : b.ENT_GIT = c
            c.YUK_GIT = b : b.YUK_GIT = a
            Dim gelen As KeyEventArgs = Nothing
            ' As Tahsilat's ParaKeyDown: the minus key is suppressed in the handler.
            AddHandler b.xEYAZ_KeyDown, Sub(s, e)
                                            gelen = e
                                            If e.KeyCode = Keys.Subtract Then e.SuppressKeyPress = True
                                        End Sub
            f.Show()
            a.Focus()
            Bas(a.TextBox1, New KeyEventArgs(Keys.Enter))
            Assert.True(b.TextBox1.Focused)
            Bas(b.TextBox1, New KeyEventArgs(Keys.Enter))
            Assert.True(c.TextBox1.Focused)
            Bas(c.TextBox1, New KeyEventArgs(Keys.Up))
            Assert.True(b.TextBox1.Focused)
            Dim eksi As New KeyEventArgs(Keys.Subtract)
            Bas(b.TextBox1, eksi)
            Assert.Same(eksi, gelen)
            Assert.True(eksi.SuppressKeyPress)
            Assert.True(b.TextBox1.Focused)
        End Using
    End Sub

    <Fact>
    Public Sub MKUTU_secilen_dugmenin_yanitini_verir()
        Using y As New MkutuYanit(XL_Evet, XL_Hayir, "Tamam")
            Assert.Equal(XL_Evet, MKUTU("Kaydını Silmek İstiyormusunuz?", "HE", "Uyarı"))
            Assert.Equal(XL_Hayir, MKUTU("TL Para Üstü Verilmeli.", "EH", "Uyarı", New Font("Arial", 24, FontStyle.Bold)))
            Assert.Equal("Tamam", MKUTU("Gsm Numarası Boş Bırakılamaz", "T", "Uyarı"))
            Assert.Equal({"Kaydını Silmek İstiyormusunuz?", "TL Para Üstü Verilmeli.", "Gsm Numarası Boş Bırakılamaz"}, y.Mesajlar)
        End Using
    End Sub

    <Fact>
    Public Sub NULA_NULN_NULD_XGridin_gosterdigi_satiri_okur()
        Using f As New Form
            Dim g As New XGrid
            f.Controls.Add(g)
            ' As Musteri's search grid: a hidden id column and the name.
            g.X_Kolon_Ekle("T", 0, "Cari Id", "a_id", 0, 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, f.Font)
            g.X_Kolon_Ekle("T", 1, "Üye Adı", "a_adi", 200, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, f.Font)
            Dim t As New DataTable
            t.Columns.Add("a_id", GetType(Integer))
            t.Columns.Add("a_adi", GetType(String))
            t.Columns.Add("a_bakiye", GetType(Decimal))
            t.Columns.Add("a_net", GetType(Double))
            t.Rows.Add(7, "Veli", 12.5D, DBNull.Value)
            t.Rows.Add(9, "Ali", DBNull.Value, 3.0)
            g.DataSource = t
            ' Sorted by name the grid shows Ali first: its row 0 is the table's row 1.
            g.GridControl1.Sort(g.GridControl1.Columns("a_adi"), ListSortDirection.Ascending)
            Assert.Equal("Ali", NULA(g, 0, "a_adi"))
            Assert.Equal(9L, NULN(g, 0, "a_id"))
            Assert.Equal(0.0, NULD(g, 0, "a_bakiye"))
            Assert.Equal(12.5, NULD(g, 1, "a_bakiye"))
            Assert.Equal("", NULA(g, 2, "a_adi"))
            Assert.Equal(0L, NULN(g, -1, "a_id"))
            ' A value written through the view is read back at once, as Onayla does.
            g.GridView1.SetRowCellValue(1, "a_net", 171.0)
            Assert.Equal(171.0, NULD(g, 1, "a_net"))
            Assert.Equal(171.0, CDbl(t.Rows(0)("a_net")))
        End Using
    End Sub
End Class
