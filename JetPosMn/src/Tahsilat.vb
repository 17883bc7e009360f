' Designer half of a Windows form: it declares the labels, panels and picture boxes laid out on
' the form, one public Satis field set from outside, and a disposal override that releases the
' component container first.
Imports eyaz.gnl
Imports eyaz.fnk
Imports eyaz.srg

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Tahsilat
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the form's other partial half bind to these controls.
    ''' </summary>
    Friend WithEvents Label6 As Label
    Friend WithEvents EyazPanel2 As eyaz.eyazPanel
    Friend WithEvents EyazPanel3 As eyaz.eyazPanel
    Friend WithEvents Label9 As Label
    Friend WithEvents EyazPanel4 As eyaz.eyazPanel
    Friend WithEvents Label12 As Label
    Friend WithEvents EyazPanel5 As eyaz.eyazPanel
    Friend WithEvents EyazPanel6 As eyaz.eyazPanel
    Friend WithEvents Label2 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents EyazPanel7 As eyaz.eyazPanel
    Friend WithEvents EyazPanel9 As eyaz.eyazPanel
    Friend WithEvents EyazPanel8 As eyaz.eyazPanel
    Friend WithEvents Label13 As Label
    Friend WithEvents EyazPanel11 As eyaz.eyazPanel
    Friend WithEvents Label15 As Label
    Friend WithEvents EyazPanel10 As eyaz.eyazPanel
    Friend WithEvents Label14 As Label
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label17 As Label

    ''' <summary>
    ''' Stays Nothing until a caller assigns it.
    ''' </summary>
    Public GELEN As Satis

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, and the Nothing check covers a
            ' form with no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
