' Sends an invoice electronically for the customer whose id sits in GELEN.Label6.Tag. EArsivGonder
' first picks the route. A customer recognised as an e-invoice user, by the EFYS lookup or by the
' integrator 2 identifier check, is handed to EFaturaGonder. Otherwise, for integrator 2 only, it
' builds and creates the e-archive XML itself. Both functions return the creation result, or an
' empty string when nothing was produced.
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms
Imports eyaz.eyazdll4
Imports System
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils
Imports System.Web
Imports EFYS
Imports System.Math
Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Partial Public Class Tahsilat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Yields "" when no route applies, that is when EFYS finds no match and EntegreFirma is not 2,
    ''' because nothing assigns a result then.
    ''' </summary>
    Private Function EArsivGonder(Tur As Integer, Id As Integer) As String
        EArsivGonder = ""
        Dim EFsonuc As String = ""
        Dim dt As DataTable
        Dim VN = ""
        dt = SQL_TABLO("SELECT a_tckimlik, a_vn FROM " + KUL.tfrm + "cari WHERE a_id = " & GELEN.Label6.Tag, "T", False, False, False)
        ' a_tckimlik wins whenever it is non-empty. A row with an empty a_tckimlik and a filled
        ' a_vn uses a_vn as the identifier for every lookup below.
        If NULA(dt, 0, "a_tckimlik") <> "" Then
            VN = NULA(dt, 0, "a_tckimlik")
        Else
            VN = NULA(dt, 0, "a_vn")
        End If
        If EFYSKontrol = True Then
            Dim FA As New EFYS.EFatura
            ' Any non-empty reply from CariSorgula counts as a match. The row is flagged a_efat=1
            ' before delegating, so the flag stays set even if the e-invoice send then fails.
            If FA.CariSorgula(VN) <> "" Then
                SQL_KOS("UPDATE " + KUL.tfrm + "cari SET a_efat=1 WHERE a_id = " & GELEN.Label6.Tag)
                ' The same invoice type goes on to the e-invoice path.
                EArsivGonder = EFaturaGonder(Tur, Id)
                Exit Function
            End If
        End If
        If EntegreFirma = 2 Then
            Dim IZ As New IzibizEFatura
            Try
                ' A login exception stops here with a warning and "", before any XML is built.
                Call IZ.login(EntegreKul, EntegreSifre)
            Catch ex As Exception
                Call MKUTU("Entegratör Firma Kullanıcı Adı ve Şifrenizi Kontrol Ediniz", "T", "Uyarı")
                Return ""
            End Try
            Try
                ' The session is closed on every exit from this block: before delegating, in the
                ' catch (where a logout error is swallowed so the warning still shows), and after
                ' a false check. The XML step therefore runs with no session open.
                If IZ.CheckUserByIdentifier(VN) = True Then
                    IZ.logout()
                    EArsivGonder = EFaturaGonder(Tur, Id)
                    Exit Function
                End If
            Catch ex As Exception
                Try
                    IZ.logout()
                Catch ex2 As Exception
                End Try
                Call MKUTU("Servis Bağlantılarınızı Kontrol Ediniz", "T", "Uyarı")
                Return ""
            End Try
            IZ.logout()
            Try
                ' EXML Hazırlama ***************************************************************
                Dim EFATURA As New X_EFatura
                Dim Butunler As New X_EFatura.Veri_MalHizmet
                Dim Kdvleri As New X_EFatura.Veri_MalHizmetKdvBilgisi
                Dim KdvTutarlari As New X_EFatura.Veri_KdvBilgisi
                Dim EFCevap As String = ""
                Call Xml_Hazirla(Tur, Id, EFATURA, Butunler, Kdvleri, KdvTutarlari, "E-ARŞİV", 0, 0)
                EFsonuc = EFATURA.Fatura_XML_Olustur(1, "E-ARŞİV", EFCevap, "", "")
                If EFsonuc = "" Then
                    ' An empty result from Fatura_XML_Olustur means failure, so only then is the
                    ' archive number it took given back and the service response shown.
                    Call ArsivIDOlustur(Date.Now.ToShortDateString(), True)
                    Call MKUTU(EFCevap, "T", "Bilgi")
                    ' Jumping to CIK skips the Return, so the function yields the "" assigned at
                    ' its start.
                    GoTo CIK
                End If
            Catch ex As Exception
                ' An exception while building or creating the XML gives only a generic message and
                ' "", and the number is not handed back as in the empty-result case.
                Call MKUTU("IZIBIZ HATA ", "T", "Bilgi")
                EFsonuc = ""
            End Try
        End If
        ' A non-empty result from Fatura_XML_Olustur is passed back to the caller unchanged.
        Return EFsonuc
CIK:
    End Function

    ''' <summary>
    ''' Sends a standard e-invoice only for integrator 2; an empty result means it was not sent.
    ''' </summary>
    Private Function EFaturaGonder(Tur As Integer, Id As Integer) As String
        ' This preset makes every path that assigns nothing, such as EntegreFirma other than 2,
        ' return "".
        EFaturaGonder = ""
        ' EXML Hazırlama ***************************************************************
        If EntegreFirma = 2 Then
            Try
                Dim EFATURA As New X_EFatura
                Dim Butunler As New X_EFatura.Veri_MalHizmet
                Dim Kdvleri As New X_EFatura.Veri_MalHizmetKdvBilgisi
                Dim KdvTutarlari As New X_EFatura.Veri_KdvBilgisi
                Dim EFCevap As String = ""
                Call Xml_Hazirla(Tur, Id, EFATURA, Butunler, Kdvleri, KdvTutarlari, "E-FATURA", 0, 0)
                EFaturaGonder = EFATURA.Fatura_XML_Olustur(1, "E-FATURA", EFCevap, "", "")
                If EFaturaGonder = "" Then
                    ' The invoice number is given back here only when the EFYS path is off.
                    If EFYSKontrol = False Then
                        Call FaturaIDOlustur(Date.Now.ToShortDateString(), True)
                    End If
                    ' EFCevap is shown for every empty result, whether or not the number was
                    ' handed back above.
                    Call MKUTU(EFCevap, "T", "Bilgi_EFYS")
                    Exit Function
                End If
            Catch ex As Exception
                ' An exception skips the number hand-back that an empty result triggers.
                Call MKUTU("Servis Bağlantılarınızı Kontrol Ediniz", "T", "Uyarı")
                EFaturaGonder = ""
            End Try
        End If

        ' *******************************************************************************
    End Function
End Class
