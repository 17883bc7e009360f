' Records a payment split into currency lines: each cash-denomination image or the fill-remaining
' action adds a fixed-width row to ListBox1, and then Hesapla is called. Label16's Tag holds the
' selected currency id, and every conversion reads its rate through doviz_kuru for TTAR.tarih.
' Kartlar pickers choose the currency and the bank installment entries. Clicking a row offers to
' remove it, after which Hesapla runs again. Closing hides the form and sets its Tag to "0"
' instead of disposing it.
Partial Public Class Tahsilat
    Inherits System.Windows.Forms.Form

    Public FormTur As String = "TAHSIL"
    Public PUAN As Boolean = False
    Public PPUAN As Double = 0
    Public PYTL As Double = 0
    Public KPUAN As Double = 0
    Public PUANYER As Long = 0
    Public Tekrar As Boolean = False

    ''' <summary>
    ''' Opens the BANKATAKSIT picker, filtered by the bank id in Label46's Tag. The id and name are
    ''' copied to Label58 only if the picker leaves a K_ID set.
    ''' </summary>
    Private Sub Label58_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label58.Click
        Dim Kart As New Kartlar
        Kart.KTUR = "BANKATAKSIT"
        Kart.Banka_ID = Val(Label46.Tag)
        Kart.ShowDialog()
        If Kart.K_ID <> Nothing Then
            Label58.Tag = Kart.K_ID
            Label58.Text = Kart.K_AD
        End If
        Kart.Dispose()
    End Sub


    Private Sub Label16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label16.Click
        Dim Kart As New Kartlar
        Kart.KTUR = "DOVIZ"
        Kart.ShowDialog()
        ' Any non-negative id is accepted. The euro and dollar ids and id 0 (TL) each switch the
        ' panel background. Any other currency keeps the previous image.
        If Kart.K_ID >= 0 Then
            Label16.Tag = Kart.K_ID
            ' The trailing "[F9]" is four characters long, and NakitEkle strips exactly four
            ' characters from this text.
            Label16.Text = Kart.K_AD & " Tahsilatı [F9]"
            If Kart.K_ID = KUR_EURO_ID Then
                EyazPanel1.BackgroundImage = My.Resources.EU_Tahsil
                EyazPanel1.Refresh()
            End If
            If Kart.K_ID = KUR_DOLAR_ID Then
                EyazPanel1.BackgroundImage = My.Resources.US_Tahsil
                EyazPanel1.Refresh()
            End If
            If Kart.K_ID = 0 Then
                EyazPanel1.BackgroundImage = My.Resources.TL_Tahsil
                EyazPanel1.Refresh()
            End If

        End If
        Kart.Dispose()
    End Sub


    Private Sub Tsayi1_xEYAZ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Tsayi1.xEYAZ_KeyDown
        ' Minus keys are blocked first. Enter then fills the remaining balance in the selected
        ' currency.
        ParaKeyDown(sender, e)
        If e.KeyCode = Keys.Enter Then
            Label8_Click(sender, e)
        End If
    End Sub

    Private Sub ListBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        Dim Cevap As String = ""
        ' The positions match NakitEkle's layout. Characters 0 to 11 hold the currency name and
        ' characters 12 to 21 hold the amount, so the prompt shows the amount and then the
        ' currency.
        If ListBox1.Items.Count <> 0 And ListBox1.SelectedIndex > -1 Then
            Cevap = MKUTU(ListBox1.Items.Item(ListBox1.SelectedIndex).ToString.Substring(12, 10).Trim & " " & ListBox1.Items.Item(ListBox1.SelectedIndex).ToString.Substring(0, 12).Trim & vbCrLf & "Kaydını Silmek İstiyormusunuz?", "HE", "Uyarı")
            If Cevap = XL_Evet Then
                ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
                Hesapla()
            End If
        End If
    End Sub
    Private Sub Label8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label8.Click
        Tsayi1.TextBox1.Focus()
        ' Does nothing beyond focusing when nothing remains. Otherwise it divides the remaining
        ' amount by the rate and rounds to two decimals. For example, 350 remaining at a rate of
        ' 35 gives 10.
        If Val(V_SIL(L_Kalan.Text)) > 0 Then
            Tsayi1.TextBox1.Text = kurus((Val(V_SIL(L_Kalan.Text)) / doviz_kuru(Val(Label16.Tag), TTAR.tarih)), 2)
            Hesapla()
            Label4_Click(sender, e)
        End If
    End Sub
    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EyazPanel11.Click, Label15.Click
        ' Hiding rather than closing keeps the instance alive, so the caller can still read Tag.
        Me.Tag = "0"
        Me.Visible = False
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ParaKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Tsayi4.xEYAZ_KeyDown, Tsayi8.xEYAZ_KeyDown, Tsayi9.xEYAZ_KeyDown
        ' Suppressing both minus keys keeps negative amounts from being typed into these boxes.
        If e.KeyCode = Keys.OemMinus Or e.KeyCode = Keys.Subtract Then
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub pcbLira5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pcbLira5.Click
        NakitEkle(5)
    End Sub

    Private Sub pcbLira10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pcbLira10.Click
        NakitEkle(10)
    End Sub

    Private Sub pcbLira20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pcbLira20.Click
        NakitEkle(20)
    End Sub

    Private Sub pcbLira50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pcbLira50.Click
        NakitEkle(50)
    End Sub

    Private Sub pcbLira100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pcbLira100.Click
        NakitEkle(100)
    End Sub

    Private Sub pcbLira200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pcbLira200.Click
        NakitEkle(200)
    End Sub

    Private Sub btnPcbVazgec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPcbVazgec.Click
        FlyoutPanel1.HidePopup()
    End Sub


    ''' <summary>
    ''' Builds one row: the name left-aligned in 12 characters, then right-aligned columns of 10 for
    ''' the amount, 10 for the rate, 9 for the converted amount and 20 for the currency id.
    ''' ListBox1_Click depends on the first two widths.
    ''' </summary>
    Private Sub NakitEkle(ByVal tutar As Double)
        Dim KUR As Double = 0
        Dim itm As String = "", Satir As String
        Satir = Yasla(Label16.Text.Substring(0, Label16.Text.Length - 4), 12, "SOL")
        Satir = Satir + Yasla(Format(tutar, "##,###.#0"), 10, "SAG")
        Satir = Satir + Yasla(doviz_kuru(Val(Label16.Tag), TTAR.tarih), 10, "SAG")
        ' The converted value is the amount times the rate. For example, 50 at a rate of 35
        ' formats as "1,750.00".
        Satir = Satir + Yasla(Format(tutar * doviz_kuru(Val(Label16.Tag), TTAR.tarih), "##,###.#0"), 9, "SAG")
        Satir = Satir + Yasla(Label16.Tag, 20, "SAG")
        ListBox1.Items.Add(Satir)
        Hesapla()
    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click, EyazPanel5.Click
        ' The size and position are reset on each open, before the denomination popup is shown.
        Me.FlyoutPanel1.Size = New Point(429, 399)
        Me.FlyoutPanel1.Location = New Point(298, 81)
        FlyoutPanel1.ShowPopup()
    End Sub

    Private Sub Tahsilat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

        ' Clicking the form background hides the on-screen keyboard that TextBox2 shows on
        ' mouse-up.
        Klavyenumpadsiz1.Visible = False
    End Sub
    Private Sub TextBox2_xEYAZ_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox2.xEYAZ_MouseUp
        Klavyenumpadsiz1.Visible = True
    End Sub

    Private Sub Label59_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label59.Click
        Dim Kart As New Kartlar
        Kart.KTUR = "BANKATAKSIT"
        ' Same as Label58's picker, but it takes the bank id from Label27's Tag and fills Label59.
        Kart.Banka_ID = Val(Label27.Tag)
        Kart.ShowDialog()
        If Kart.K_ID <> Nothing Then
            Label59.Tag = Kart.K_ID
            Label59.Text = Kart.K_AD
        End If
        Kart.Dispose()
    End Sub

    Private Sub Label38_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label38.DoubleClick
        ' Opens the customer form in "YENI" mode for the id stored in Label38's Tag.
        Dim M As New Musteri
        M.CID = Label38.Tag
        M.Tur = "YENI"
        M.ShowDialog()
        Me.Enabled = True ' Mono leaves the caller of a dialog that hides itself disabled.
        M.Dispose()

    End Sub

    Private Sub EyazPanel10_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles EyazPanel10.Paint

    End Sub
End Class
