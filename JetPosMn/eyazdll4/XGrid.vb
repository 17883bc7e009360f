' The library's data grid: a GridControl with its GridView, the column and layout helpers and the selected cell.
Imports System.IO
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Public Class XGrid
    Inherits UserControl

    Public WithEvents GridControl1 As New GridControl
    Public GridView1 As GridView
    ''' <summary>Not used by the grid itself; kept for the forms that set it.</summary>
    Public Property X_RowCount As Integer
    ''' <summary>Row index of the current cell.</summary>
    Public Property X_Secili_Satir As Integer
    ''' <summary>Field name of the current cell's column.</summary>
    Public Property X_Secili_Sutun As String = ""

    Public Event XGrid_DoubleClick As EventHandler

    ' Where the column widths are kept once X_Tasarim_Yukle has run; changes are saved there.
    Private Tasarim_Dosyasi As String = ""

    Public Sub New()
        GridView1 = New GridView(GridControl1)
        GridControl1.MainView = GridView1
        GridControl1.Dock = DockStyle.Fill
        GridControl1.ReadOnly = True
        GridControl1.AllowUserToDeleteRows = False
        GridControl1.RowHeadersVisible = False
        GridControl1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Controls.Add(GridControl1)
    End Sub

    ''' <summary>The bound data. With columns defined by X_Kolon_Ekle only those show; with none, every field shows.</summary>
    Public Property DataSource As Object
        Get
            Return GridControl1.DataSource
        End Get
        Set(ByVal value As Object)
            GridControl1.AutoGenerateColumns = GridControl1.Columns.Count = 0
            GridControl1.DataSource = value
        End Set
    End Property

    Public Property RowCount As Integer
        Get
            Return GridControl1.RowCount
        End Get
        Set(ByVal value As Integer)
            GridControl1.RowCount = value
        End Set
    End Property

    Public ReadOnly Property Rows As DataGridViewRowCollection
        Get
            Return GridControl1.Rows
        End Get
    End Property

    Public ReadOnly Property CurrentCell As DataGridViewCell
        Get
            Return GridControl1.CurrentCell
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal kolon As String, ByVal satir As Integer) As DataGridViewCell
        Get
            Return GridControl1.Item(kolon, satir)
        End Get
    End Property

    ''' <summary>Adds a column showing field alan. genislik is its width, bicim its display format,
    ''' hizalama a DataGridViewContentAlignment value (0 = default, 4 = right); gorunur False hides it.</summary>
    Public Sub X_Kolon_Ekle(ByVal tip As String, ByVal sira As Integer, ByVal baslik As String, ByVal alan As String, ByVal genislik As Integer,
                            ByVal genislik2 As Integer, ByVal p7 As String, ByVal bicim As String, ByVal hizalama As Integer, ByVal b1 As Boolean,
                            ByVal gorunur As Boolean, ByVal zeminRengi As Color, ByVal yaziRengi As Color, ByVal siralama As DataGridViewColumnSortMode,
                            ByVal yazi As Font)
        Dim k As New DataGridViewTextBoxColumn With {.Name = alan, .DataPropertyName = alan, .HeaderText = baslik,
                                                      .Visible = gorunur, .SortMode = siralama}
        k.Width = Math.Max(genislik, k.MinimumWidth)
        k.DefaultCellStyle.Format = bicim
        k.DefaultCellStyle.Alignment = CType(hizalama, DataGridViewContentAlignment)
        k.DefaultCellStyle.BackColor = zeminRengi
        k.DefaultCellStyle.ForeColor = yaziRengi
        k.DefaultCellStyle.Font = yazi
        ' Rows as tall as the largest column font (Mono draws no text in a cell shorter than its font).
        If yazi IsNot Nothing Then GridControl1.RowTemplate.Height = Math.Max(GridControl1.RowTemplate.Height, yazi.Height + 5)
        GridControl1.Columns.Add(k)
    End Sub

    ''' <summary>Loads the column widths saved for this grid of this form; from then on the user's
    ''' changes to them are saved.</summary>
    Public Sub X_Tasarim_Yukle()
        Tasarim_Dosyasi = ""
        Dim dosya As String = Path.Combine(Application.StartupPath, "Tasarim", FindForm().Name & "." & Name & ".txt")
        If File.Exists(dosya) Then
            For Each satir As String In File.ReadAllLines(dosya)
                Dim p() As String = satir.Split(";"c)
                If p.Length = 2 AndAlso GridControl1.Columns.Contains(p(0)) Then GridControl1.Columns(p(0)).Width = CInt(p(1))
            Next
        End If
        Tasarim_Dosyasi = dosya
    End Sub

    Private Sub Tasarim_Kaydet(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles GridControl1.ColumnWidthChanged
        If Tasarim_Dosyasi = "" Then Exit Sub
        Directory.CreateDirectory(Path.GetDirectoryName(Tasarim_Dosyasi))
        File.WriteAllLines(Tasarim_Dosyasi, From k As DataGridViewColumn In GridControl1.Columns Select k.Name & ";" & k.Width)
    End Sub

    Private Sub GridControl1_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GridControl1.CurrentCellChanged
        If GridControl1.CurrentCell Is Nothing Then Exit Sub
        X_Secili_Satir = GridControl1.CurrentCell.RowIndex
        X_Secili_Sutun = GridControl1.Columns(GridControl1.CurrentCell.ColumnIndex).DataPropertyName
    End Sub

    Private Sub GridControl1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles GridControl1.CellDoubleClick
        If e.RowIndex >= 0 Then RaiseEvent XGrid_DoubleClick(Me, EventArgs.Empty)
    End Sub

    ''' <summary>Index of the row shown at satir in the DataTable it comes from (given back in tablo); -1 when there is none.</summary>
    Friend Function Tablo_Satiri(ByVal satir As Integer, ByRef tablo As DataTable) As Integer
        tablo = Nothing
        If satir < 0 OrElse satir >= GridControl1.Rows.Count Then Return -1
        Dim v As DataRowView = TryCast(GridControl1.Rows(satir).DataBoundItem, DataRowView)
        If v Is Nothing Then Return -1
        tablo = v.Row.Table
        Return tablo.Rows.IndexOf(v.Row)
    End Function
End Class
