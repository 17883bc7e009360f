''' <summary>Answers the program's message boxes (MKUTU) as a cashier would: while it lives, each box
''' that opens gets the next answer clicked, and its text is kept in Mesajlar.</summary>
Friend Class MkutuYanit
    Implements IDisposable

    Public ReadOnly Mesajlar As New List(Of String)
    Private ReadOnly Cevaplar As Queue(Of String)
    Private WithEvents Saat As New Timer With {.Interval = 50}
    Private Son As Form

    ''' <summary>The answers to click, one per box, by the button's text (XL_Evet, XL_Hayir, "Tamam").</summary>
    Public Sub New(ByVal ParamArray cevaplar() As String)
        Me.Cevaplar = New Queue(Of String)(cevaplar)
        Saat.Start()
    End Sub

    Private Sub Saat_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Saat.Tick
        Dim kutu As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = "MKUTU" AndAlso f.Visible)
        If kutu Is Nothing OrElse kutu Is Son OrElse Cevaplar.Count = 0 Then Exit Sub
        Son = kutu
        Mesajlar.Add(kutu.Controls.OfType(Of Label)().First().Text)
        Dim cevap As String = Cevaplar.Dequeue()
        kutu.Controls.OfType(Of Button)().First(Function(b) b.Text = cevap).PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Saat.Dispose()
    End Sub
End Class
