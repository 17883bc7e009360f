Imports System.Reflection

''' <summary>Works a form the program opens with ShowDialog: the first time one of type T shows, islem runs on it
''' (inside its modal loop), as the cashier's hands would.</summary>
Friend Class FormYanit(Of T As Form)
    Implements IDisposable

    Private ReadOnly Islem As Action(Of T)
    Private WithEvents Saat As New Timer With {.Interval = 50}

    Public Sub New(ByVal islem As Action(Of T))
        Me.Islem = islem
        Saat.Start()
    End Sub

    Private Sub Saat_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Saat.Tick
        Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
        If f Is Nothing Then Exit Sub
        Saat.Stop()
        Islem(f)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Saat.Dispose()
    End Sub
End Class

''' <summary>The user's clicks on the program's controls.</summary>
Friend Module Surucu
    ''' <summary>Clicks a control as the user does.</summary>
    Public Sub Tikla(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Presses a key in a control as the user does: KeyDown, then KeyPress unless KeyDown suppressed it.</summary>
    Public Sub Bas(ByVal c As Control, ByVal tus As Keys)
        Dim e As New KeyEventArgs(tus)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
        If Not e.SuppressKeyPress Then GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New KeyPressEventArgs(ChrW(tus))})
    End Sub

    ''' <summary>Double-clicks row satir of an XGrid as the user does.</summary>
    Public Sub Cift_Tikla(ByVal grid As XGrid, ByVal satir As Integer)
        grid.GridControl1.CurrentCell = grid.GridControl1.Rows(satir).Cells.Cast(Of DataGridViewCell).First(Function(h) h.Visible)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid.GridControl1, {New DataGridViewCellEventArgs(grid.GridControl1.CurrentCell.ColumnIndex, satir)})
    End Sub
End Module
