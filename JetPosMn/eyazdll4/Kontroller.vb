' The library's entry controls: text box (Tmetin), amount box (Tsayi), panel (eyazPanel) and on-screen keyboard (eklavye).
Imports System.Globalization

''' <summary>Colours, length and default text shared by the entry boxes.</summary>
Public Class Tkutu
    Inherits UserControl

    Protected Kutu As New TextBox
    Private Yazi_Rengi, Zemin_Rengi, Odak_Yazi_Rengi, Odak_Zemin_Rengi As Color

    Public Sub New()
        Kutu.Dock = DockStyle.Fill
        Controls.Add(Kutu)
        AddHandler Kutu.GotFocus, Sub(s, e) Renk_Ver(Odak_Yazi_Rengi, Odak_Zemin_Rengi)
        AddHandler Kutu.LostFocus, Sub(s, e) Renk_Ver(Yazi_Rengi, Zemin_Rengi)
    End Sub

    ''' <summary>Sets the colours (normal and while focused), the maximum length and the text the box starts
    ''' with when empty. It may be called again; text already typed stays.</summary>
    Public Sub Yukle(ByVal ad As String, ByVal yaziRengi As Color, ByVal zeminRengi As Color, ByVal odakYaziRengi As Color,
                     ByVal odakZeminRengi As Color, ByVal maxUzunluk As Integer, ByVal varsayilan As String, ByVal frm As Form)
        Yazi_Rengi = yaziRengi : Zemin_Rengi = zeminRengi
        Odak_Yazi_Rengi = odakYaziRengi : Odak_Zemin_Rengi = odakZeminRengi
        Kutu.MaxLength = maxUzunluk
        If Kutu.Text = "" Then Kutu.Text = varsayilan
        If Kutu.Focused Then Renk_Ver(odakYaziRengi, odakZeminRengi) Else Renk_Ver(yaziRengi, zeminRengi)
    End Sub

    ' Until Yukle gives the colours, the box keeps its own.
    Private Sub Renk_Ver(ByVal yazi As Color, ByVal zemin As Color)
        If yazi.IsEmpty Then Exit Sub
        Kutu.ForeColor = yazi
        Kutu.BackColor = zemin
    End Sub

    ''' <summary>Enter moves the focus to the box sonraki, Up to onceki, when there is one.</summary>
    Protected Shared Sub Gec(ByVal e As KeyEventArgs, ByVal sonraki As Tkutu, ByVal onceki As Tkutu)
        Dim hedef As Tkutu = If(e.KeyCode = Keys.Enter, sonraki, If(e.KeyCode = Keys.Up, onceki, Nothing))
        If hedef IsNot Nothing Then
            e.SuppressKeyPress = True
            hedef.Kutu.Focus()
        End If
    End Sub
End Class

''' <summary>Text entry box: Enter goes to the next box, Up to the previous one.</summary>
Public Class Tmetin
    Inherits Tkutu

    Private Sonraki, Onceki As Tmetin

    Public Event xEYAZ_LostFocus As EventHandler
    Public Event xEYAZ_GotFocus As EventHandler
    Public Event xEYAZ_MouseUp As MouseEventHandler

    Public Sub New()
        AddHandler Kutu.LostFocus, Sub(s, e) RaiseEvent xEYAZ_LostFocus(Me, e)
        AddHandler Kutu.GotFocus, Sub(s, e) RaiseEvent xEYAZ_GotFocus(Me, e)
        AddHandler Kutu.MouseUp, Sub(s, e) RaiseEvent xEYAZ_MouseUp(Me, e)
        AddHandler Kutu.KeyDown, Sub(s, e) Gec(e, Sonraki, Onceki)
    End Sub

    ''' <summary>The inner text box.</summary>
    Public ReadOnly Property Metin As TextBox
        Get
            Return Kutu
        End Get
    End Property

    ''' <summary>As Yukle, with the boxes Enter (sonraki) and Up (onceki) move to.</summary>
    Public Sub Yukle2(ByVal ad As String, ByVal sonraki As Tmetin, ByVal onceki As Tmetin, ByVal yaziRengi As Color, ByVal zeminRengi As Color,
                      ByVal odakYaziRengi As Color, ByVal odakZeminRengi As Color, ByVal maxUzunluk As Integer, ByVal varsayilan As String, ByVal frm As Form)
        Me.Sonraki = sonraki
        Me.Onceki = onceki
        Yukle(ad, yaziRengi, zeminRengi, odakYaziRengi, odakZeminRengi, maxUzunluk, varsayilan, frm)
    End Sub
End Class

''' <summary>Amount entry box: D_Deger reads the amount, Enter goes to ENT_GIT, Up to YUK_GIT.</summary>
Public Class Tsayi
    Inherits Tkutu

    ''' <summary>The box Enter moves to.</summary>
    Public ENT_GIT As Tsayi
    ''' <summary>The box Up moves to.</summary>
    Public YUK_GIT As Tsayi

    Public Event xEYAZ_LostFocus As EventHandler
    Public Event xEYAZ_MouseDown As MouseEventHandler
    Public Event xEYAZ_KeyDown As KeyEventHandler

    Public Sub New()
        Kutu.TextAlign = HorizontalAlignment.Right
        AddHandler Kutu.LostFocus, Sub(s, e) RaiseEvent xEYAZ_LostFocus(Me, e)
        AddHandler Kutu.MouseDown, Sub(s, e) RaiseEvent xEYAZ_MouseDown(Me, e)
        AddHandler Kutu.KeyDown, AddressOf Kutu_KeyDown
    End Sub

    ''' <summary>The inner text box.</summary>
    Public ReadOnly Property TextBox1 As TextBox
        Get
            Return Kutu
        End Get
    End Property

    ''' <summary>The amount in the box, written plainly or formatted with group separators in the
    ''' current culture (e.g. Format(x, "##,###.#0")); 0 when it holds no number.</summary>
    Public ReadOnly Property D_Deger As Double
        Get
            Dim d As Double
            Double.TryParse(Kutu.Text.Trim, NumberStyles.Number, CultureInfo.CurrentCulture, d)
            Return d
        End Get
    End Property

    Public Shadows Function Focus() As Boolean
        Return Kutu.Focus()
    End Function

    ' The handlers get the inner box's own KeyEventArgs, so Handled/SuppressKeyPress set there take effect.
    Private Sub Kutu_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        RaiseEvent xEYAZ_KeyDown(Me, e)
        Gec(e, ENT_GIT, YUK_GIT)
    End Sub
End Class

''' <summary>The panel the forms group their parts in.</summary>
Public Class eyazPanel
    Inherits Panel
End Class

''' <summary>On-screen keyboard: its keys take no focus and type into the box that has it.</summary>
Public Class eklavye
    Inherits UserControl

    ''' <summary>A key that never takes the focus from the box being typed into.</summary>
    Private Class Tus
        Inherits Button
        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
        End Sub
    End Class

    Private Const GERI As String = "←"

    Public Sub New()
        SuspendLayout()
        Font = New Font("Tahoma", 14, FontStyle.Bold)
        For Each sira As String In Tuslar()
            For Each t As Char In sira
                Dim b As New Tus With {.Text = t, .UseVisualStyleBackColor = True}
                AddHandler b.Click, AddressOf Tus_Click
                Controls.Add(b)
            Next
        Next
        ResumeLayout()
    End Sub

    ''' <summary>The key rows, one string a row; a row of one space is the space bar.</summary>
    Protected Overridable Function Tuslar() As String()
        Return {"1234567890*-", "QWERTYUIOPĞÜ", "ASDFGHJKLŞİ,", "ZXCVBNMÖÇ.@" & GERI, " "}
    End Function

    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        MyBase.OnLayout(e)
        Dim sira() As String = Tuslar()
        Dim sutun As Integer = sira.Max(Function(s) s.Length)
        Dim w As Integer = Width \ sutun, h As Integer = Height \ sira.Length, i As Integer = 0
        For r As Integer = 0 To sira.Length - 1
            For c As Integer = 0 To sira(r).Length - 1
                Dim genis As Integer = If(sira(r).Length = 1, sutun, 1)
                Controls(i).SetBounds(c * w, r * h, w * genis, h)
                i += 1
            Next
        Next
    End Sub

    Private Sub Tus_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim kutu As TextBoxBase = Odakli_Kutu()
        If kutu Is Nothing Then Exit Sub
        Dim t As String = CType(sender, Button).Text
        If t <> GERI Then
            kutu.SelectedText = t
        ElseIf kutu.SelectionLength = 0 AndAlso kutu.SelectionStart > 0 Then
            kutu.Select(kutu.SelectionStart - 1, 1)
            kutu.SelectedText = ""
        Else
            kutu.SelectedText = ""
        End If
    End Sub

    ''' <summary>The text box that has the focus on this keyboard's form, looked up through the boxes' containers.</summary>
    Private Function Odakli_Kutu() As TextBoxBase
        Dim c As Control = FindForm()
        While TypeOf c Is ContainerControl AndAlso CType(c, ContainerControl).ActiveControl IsNot Nothing
            c = CType(c, ContainerControl).ActiveControl
        End While
        Return TryCast(c, TextBoxBase)
    End Function
End Class
