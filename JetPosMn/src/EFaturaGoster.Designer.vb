<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EFaturaGoster
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnYazdir = New System.Windows.Forms.ToolStripButton()
        Me.btnBaskiOnizleme = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblFaturaTasarim = New System.Windows.Forms.ToolStripLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnYazdir, Me.btnBaskiOnizleme, Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.lblFaturaTasarim})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip1.Size = New System.Drawing.Size(739, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "Kontrol"
        '
        'btnYazdir
        '
        Me.btnYazdir.Image = My.Resources.Resources.save1
        Me.btnYazdir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnYazdir.Name = "btnYazdir"
        Me.btnYazdir.Size = New System.Drawing.Size(58, 22)
        Me.btnYazdir.Text = "Yazdır"
        '
        'btnBaskiOnizleme
        '
        Me.btnBaskiOnizleme.Image = My.Resources.Resources.printpreviewx
        Me.btnBaskiOnizleme.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBaskiOnizleme.Name = "btnBaskiOnizleme"
        Me.btnBaskiOnizleme.Size = New System.Drawing.Size(107, 22)
        Me.btnBaskiOnizleme.Text = "Baskı Önizleme"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripLabel2.Size = New System.Drawing.Size(93, 22)
        Me.ToolStripLabel2.Text = "Fatura Tasarımı :"
        '
        'lblFaturaTasarim
        '
        Me.lblFaturaTasarim.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblFaturaTasarim.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblFaturaTasarim.Name = "lblFaturaTasarim"
        Me.lblFaturaTasarim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFaturaTasarim.Size = New System.Drawing.Size(14, 22)
        Me.lblFaturaTasarim.Text = "..."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(435, 528)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 25)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(739, 576)
        Me.WebBrowser1.TabIndex = 0
        '
        'EFaturaGoster
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(739, 601)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Button1)
        Me.MaximizeBox = False
        Me.Name = "EFaturaGoster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fatura İzleyici"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnYazdir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBaskiOnizleme As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblFaturaTasarim As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
End Class
