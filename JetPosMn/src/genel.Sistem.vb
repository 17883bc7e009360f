Imports System
Imports System.IO
Imports System.Text
Imports System.Data
Imports System.Threading
Imports Microsoft.Win32
Imports System.Diagnostics
Imports lannolix.eyazdll4

Partial Module genel

    ''' <summary>
    ''' Builds the machine fingerprint that Lisan_Aktivasyon compares with the registry. It holds
    ''' the serial of the volume that contains the executable, offset by 1453 and written as decimal
    ''' text, the MD5_Hesapla result of that text, and the volume label.
    ''' </summary>
    Function Vol_Seri_Nosu() As Vol_Bilgi
        Dim drv As String = ""
        Dim vol As New Vol_Bilgi
        drv = Application.ExecutablePath
        ' Keeps only the drive letter, so "C:\App\jet.exe" gives "C" and the root passed below is
        ' "C:\".
        drv = Mid(drv, 1, 1)
        Dim serial, MaxCpLen, VolFlags As Integer
        Dim VolName As New StringBuilder(260)
        Dim FileSysName As New StringBuilder(260)
        GetVolumeInformation(drv & ":\", VolName, 260, serial, MaxCpLen, VolFlags, FileSysName, 260)
        ' The offset is added before formatting, so a serial of 1000 is stored as "2453". A serial
        ' read as a negative Integer gives text with a leading minus.
        serial = serial + 1453
        vol.Vol_Nosu = serial.ToString
        ' The hash is taken of the offset text, not of the raw serial number.
        vol.Vol_Md5 = MD5_Hesapla(vol.Vol_Nosu)
        vol.Vol_Adi = VolName.ToString
        Return vol

    End Function
    ''' <summary>
    ''' Returns True only when the Terminal value stored under the product key equals the Vol_Md5
    ''' this machine produces now.
    ''' </summary>
    Function Lisan_Aktivasyon() As Boolean
        Dim RegKey As RegistryKey = Registry.LocalMachine
        Dim LS_KULADI As String = ""
        Dim LS_KULSifre As String = ""
        Dim LS_Terminal As String = ""
        Dim LS_Tescil As String = ""
        Dim V_Bilg As String = ""
        Dim U_Bilgi As New Vol_Bilgi
        Dim i As Integer = 0
        Try
            ' OpenSubKey returns Nothing when the key is absent, so the next GetValue throws and
            ' the catch reports the license as inactive. Any other registry read error ends the
            ' same way.
            RegKey = RegKey.OpenSubKey("SOFTWARE\\LANNOLIX\\JETPOS")
            LS_KULADI = RegKey.GetValue("Lisans_Kodu")
            LS_KULSifre = RegKey.GetValue("Lisans_Sifre")
            LS_Terminal = RegKey.GetValue("Terminal")
            LS_Tescil = RegKey.GetValue("Tescil")
        Catch ex As Exception
            Return False
        End Try

        U_Bilgi = Vol_Seri_Nosu()

        ' A missing Terminal value comes back as Nothing, which Visual Basic string comparison
        ' treats as an empty string.
        If U_Bilgi.Vol_Md5 <> LS_Terminal Then
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Scans the executable path backwards to the last backslash and returns the folder with its
    ''' trailing backslash, so "C:\App\jet.exe" gives "C:\App\". DLL_Download relies on that
    ''' separator when it appends bare file names.
    ''' </summary>
    Function X_EXE_Yolu() As String
        Dim yol As String = ""
        Dim i As Integer = 0
        X_EXE_Yolu = ""

        yol = Application.ExecutablePath
        For i = Len(yol) To 1 Step -1
            If Mid(yol, i, 1) = "\" Then Exit For
        Next
        ' If no backslash is found, the loop leaves i at 0 and Mid returns an empty string.
        yol = Mid(yol, 1, i)
        X_EXE_Yolu = yol

    End Function
    ''' <summary>
    ''' Replaces eyazdll4.dll next to the executable. It clears leftovers, downloads the archive,
    ''' moves the current DLL aside and hands extraction to winrar. The new DLL is used only after
    ''' the program restarts.
    ''' </summary>
    Sub DLL_Download()

        Cursor.Current = Cursors.WaitCursor     'Cursor'ı bekliyor moduna getirir...

        Dim Exe_yolu As String = ""
        Exe_yolu = X_EXE_Yolu()     'Programın çalıştığı yeri verir.

        Dim myWebClient As Net.WebClient

        ' Kill throws when the file is absent, so each leftover is removed in its own Try and a
        ' missing file is simply ignored.
        Try
            Kill(Exe_yolu & "eyazdll4.rar")
        Catch ex As Exception

        End Try

        Try
            Kill(Exe_yolu & "eyazdll4.tmp")
        Catch ex As Exception

        End Try

        myWebClient = New Net.WebClient
        Try
            ' Only a WebException is caught here. On it the user sees the message, and no file is
            ' renamed or extracted.
            myWebClient.DownloadFile("http://download.example/dosyalar/eyazdll4.rar", Exe_yolu & "eyazdll4.rar")
        Catch ex As Net.WebException
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If File.Exists(Exe_yolu & "eyazdll4.dll") Then Rename(Exe_yolu & "eyazdll4.dll", Exe_yolu & "eyazdll4.tmp") 'dll Dosya Adı Değiştirildi / Bu Dosya winrar ile Zıplanamaz 

        Try
            ' The arguments are x, the archive and the target folder, each quoted so paths with
            ' spaces stay single arguments. Process.Start returns without waiting for winrar, so
            ' the message below can appear before extraction ends. A start failure, such as
            ' winrar.exe not being found, exits after an error box.
            Process.Start("winrar.exe", " x """ & Exe_yolu & "eyazdll4.rar"" """ & Exe_yolu & """")
        Catch ex As Exception
            MsgBox("HATA : " & ex.Message)
            Exit Sub
        End Try

        Cursor.Current = Cursors.Default

        MessageBox.Show("Dll İnternetten İndirildi. Programı Yeniden Çalıştırınız.", "eyazdll4.dll Güncellemesi")

    End Sub

    ''' <summary>
    ''' Appends every buffered SQL error to ERR.LOG, resolved against the current directory, as a
    ''' block between BEGIN and END lines. Only the time, message, connection and statement are
    ''' written, and VB's WriteLine puts each string in double quotes on its own line. It leaves
    ''' SQL_RC untouched, so the caller must clear it.
    ''' </summary>
    Sub Log_Yaz()
        Dim I As Long = 0
        Dim Dosya_Ptr As Integer = 0
        ' FreeFile supplies an unused file number so this handle does not collide with other files
        ' opened by number.
        Dosya_Ptr = FreeFile()
        FileOpen(Dosya_Ptr, "ERR.LOG", OpenMode.Append)
        For I = 0 To SQL_RC.Count - 1
            WriteLine(Dosya_Ptr, "<BEGIN>----------------------------------------------------------------------------------------------------")
            WriteLine(Dosya_Ptr, SQL_RC(I).Hata_Zaman)
            WriteLine(Dosya_Ptr, SQL_RC(I).Hata_Metni)
            WriteLine(Dosya_Ptr, SQL_RC(I).Hata_SQL_Baglantisi)
            WriteLine(Dosya_Ptr, SQL_RC(I).Hata_SQL_Cumlesi)
            WriteLine(Dosya_Ptr, "<END>----------------------------------------------------------------------------------------------------")
        Next
        FileClose(Dosya_Ptr)
    End Sub

    ''' <summary>
    ''' Runs as an endless polling loop and never returns, so it needs its own thread. Every 100 ms
    ''' it copies the shared X_SQL_HATASI into a new record and keeps that record in SQL_RC if it is
    ''' new.
    ''' </summary>
    Sub SQL_Hatalarini_Yakala()
        While True
            ' Once more than 4096 records pile up, all of them are written to ERR.LOG and the list
            ' is emptied, which bounds memory over a long run.
            If SQL_RC.Count > 4096 Then
                Log_Yaz()
                SQL_RC.Clear()
            End If

            Dim SQL_TMP As New SQL_Hatalari
            SQL_TMP.Temizle()
            SQL_TMP.Hata_Id = X_SQL_HATASI.Hata_Id
            SQL_TMP.Hata_Kodu = X_SQL_HATASI.Hata_Kodu
            SQL_TMP.Hata_Metni = X_SQL_HATASI.Hata_Metni
            SQL_TMP.Hata_SQL_Baglantisi = X_SQL_HATASI.Hata_SQL_Baglantisi
            SQL_TMP.Hata_SQL_Cumlesi = X_SQL_HATASI.Hata_SQL_Cumlesi
            SQL_TMP.Hata_SQL_Hata_SYNC = X_SQL_HATASI.Hata_SQL_Hata_SYNC

            ' A record counts only when both its SYNC value and its connection are non-empty. It
            ' is kept when the list is empty or when its SYNC differs from the last stored one:
            ' after "A", another "A" is skipped and "B" is added. Only a kept error clears
            ' X_SQL_HATASI, so a skipped one is seen again on the next pass.
            If SQL_TMP.Hata_SQL_Hata_SYNC <> "" And SQL_TMP.Hata_SQL_Baglantisi <> "" Then
                If SQL_RC.Count = 0 Then
                    SQL_RC.Add(SQL_TMP)
                    X_SQL_HATASI.Temizle()
                    GoTo SYNCTAMAM
                End If

                If SQL_TMP.Hata_SQL_Hata_SYNC <> SQL_RC(SQL_RC.Count - 1).Hata_SQL_Hata_SYNC Then
                    SQL_RC.Add(SQL_TMP)
                    X_SQL_HATASI.Temizle()
                    GoTo SYNCTAMAM
                End If
            End If
SYNCTAMAM:

            ' Both GoTo targets land here, so every pass, kept or not, waits 100 ms before polling
            ' again.
            Thread.Sleep(100)
        End While
    End Sub

    ''' <summary>
    ''' Prints document ID of type TUR. It first raises the stored print count. For "Dot" it prints
    ''' through sinifmatbu with sfatyaz.bat, and for "Grafik" it runs a design SQL file and shows
    ''' the r_fat_sat_10.frx report. Any other CIKTI_TURU only raises the count.
    ''' </summary>
    Sub Fatura_Bas(ByVal CIKTI_TURU As String, ByVal TUR As Long, ByVal ID As Long, ByVal Sat_Birlestir As Boolean, ByVal Direk_Yazdir As Boolean, ByVal FIS_RAPOR As String)
        Dim FA As New sinifmatbu
        Dim sorgu As String = ""
        Dim tbl As DataTable
        Dim tblV1 As DataTable
        Dim tblV2 As DataTable
        Dim prmcari_id As Long = 0
        Dim tblcari As New DataTable
        Dim prm_say As Long = 0
        Dim prm_yaz_say As Integer = 0
        Dim prmsistem_saati As Long = 0
        Dim tbl_firma As New DataTable
        Dim tbl_sube As New DataTable
        Dim prm_cari_adi As String = ""
        Dim prm_firma_unvani As String = ""
        Dim prm_sube_adi As String = ""
        Dim prm_basliklar As String = ""
        Dim prm_ta_tur_bl As String = ""
        Dim prm_cari_iade As String = ""

        ' Types 10, 11, 70 and 75 share one heading, and 12 and 13 share the return heading. An
        ' unlisted type gets the Alınan Ürünlerin heading and leaves the C/G flag empty.
        Select Case TUR
            Case Is = 10
                prm_basliklar = "Gönderilen Ürünlerin Listesi"
                prm_cari_iade = "C"
            Case Is = 75
                prm_basliklar = "Gönderilen Ürünlerin Listesi"
                prm_cari_iade = "C"
            Case Is = 70
                prm_basliklar = "Gönderilen Ürünlerin Listesi"
                prm_cari_iade = "C"
            Case Is = 11
                prm_basliklar = "Gönderilen Ürünlerin Listesi"
                prm_cari_iade = "C"
            Case Is = 12
                prm_basliklar = "Gönderilen İade Ürünlerin Listesi"
                prm_cari_iade = "G"
            Case Is = 13
                prm_basliklar = "Gönderilen İade Ürünlerin Listesi"
                prm_cari_iade = "G"
            Case Is = 14
                prm_basliklar = "Gönderilen Hizmet Listesi"
                prm_cari_iade = "C"
            Case Is = 15
                prm_basliklar = "Gönderilen Proforma Listesi"
                prm_cari_iade = "C"
            Case Is = 16
                prm_basliklar = "Gönderilen Fiyat Farkı Listesi"
                prm_cari_iade = "C"
            Case Is = 17
                prm_basliklar = "Alınan Ürünlerin Listesi"
                prm_cari_iade = "G"
            Case Is = 18
                prm_basliklar = "Alınan Hizmet Listesi"
                prm_cari_iade = "G"
            Case Is = 19
                prm_basliklar = "Alınan Proforma Listesi"
                prm_cari_iade = "G"
            Case Is = 20
                prm_basliklar = "Alınan İade Listesi"
                prm_cari_iade = "C"
            Case Is = 21
                prm_basliklar = "Alınan Fiyat Farkı Listesi"
                prm_cari_iade = "G"
            Case Is = 22
                prm_basliklar = "Alınan Müstahsil Listesi"
                prm_cari_iade = "G"
            Case Else
                prm_basliklar = "Alınan Ürünlerin Listesi"
        End Select

        sorgu = ""
        sorgu = "SELECT a_tur, a_id, a_yazsay, a_cari_id"
        sorgu = sorgu & " FROM " & KUL.tper & "stkhmas"
        sorgu = sorgu & " WHERE (a_tur = " & TUR & ") AND (a_id = " & ID & ")"
        tbl = SQL_TABLO(sorgu)
        prmcari_id = NULN(tbl, 0, "a_cari_id")


        sorgu = "Update " & KUL.tper & "stkhmas"
        ' & binds more loosely than +, so the increment happens first, and a stored count of 2
        ' writes 3. The count rises before either output path runs, so it rises even when the
        ' design SQL file is missing and the method exits.
        sorgu = sorgu & " SET a_yazsay = " & NULN(tbl, 0, "a_yazsay") + 1
        sorgu = sorgu & " WHERE (a_tur = " & TUR & ") AND (a_id = " & ID & ")"
        SQL_KOS(sorgu)
        If Sat_Birlestir Then FA.satir_birlestir = True
        If CIKTI_TURU = "Dot" Then
            FA.YAZDIR(TUR, ID, "sfatyaz.bat")
        End If


        If CIKTI_TURU = "Grafik" Then

            If Sat_Birlestir Then
                If VAR_MI("bfis.sql") Then
                    sorgu = File.ReadAllText("bfis.sql")
                    ' The longer prefix must be replaced first. "tbl_001_" is a prefix of
                    ' "tbl_001_01_", so the reverse order would turn "tbl_001_01_x" into the firm
                    ' prefix followed by "01_x".
                    sorgu = sorgu.Replace("tbl_001_01_", KUL.tper)
                    sorgu = sorgu.Replace("tbl_001_", KUL.tfrm)
                    ' TUR and ID are converted to text implicitly to fill the type and number
                    ' markers in the file.
                    sorgu = sorgu.Replace("<#01fisturu#>", TUR)
                    sorgu = sorgu.Replace("<#02fisnosu#>", ID)
                Else
                    MKUTU("Tasarım SQL Cümlesi Bulunamadı", "T", "Uyarı")
                    Exit Sub
                End If
            Else
                If VAR_MI("fis.sql") Then
                    sorgu = File.ReadAllText("fis.sql")
                    sorgu = sorgu.Replace("tbl_001_01_", KUL.tper)
                    sorgu = sorgu.Replace("tbl_001_", KUL.tfrm)
                    sorgu = sorgu.Replace("<#01fisturu#>", TUR)
                    sorgu = sorgu.Replace("<#02fisnosu#>", ID)
                Else
                    MKUTU("Tasarım SQL Cümlesi Bulunamadı", "T", "Uyarı")
                    Exit Sub
                End If
            End If
            ' The same query runs twice, giving the report two separate tables, R_VERI and
            ' R_VERI1, with identical rows.
            tblV1 = SQL_TABLO(sorgu, "VERI", True, True, True)
            tblV2 = SQL_TABLO(sorgu, "VERI", True, True, True)

            Dim FR_Bas As New FR_Goster
            FR_Bas.R_TUR = "DATA1"
            FR_Bas.R_DOSYA = "r_fat_sat_10.frx"
            FR_Bas.R_VERI = tblV1
            FR_Bas.R_VERI1 = tblV2
            FR_Bas.R_SQL = ""
            If Direk_Yazdir = False Then
                FR_Bas.R_YAZDIR = True
            Else
                FR_Bas.R_YAZDIR = False
            End If
            Try
                ' A failure while showing the report ends in a message box instead of propagating
                ' to the caller.
                FR_Bas.Show()
            Catch ex As Exception
                MKUTU("HATA : " & ex.Message, "T", "Uyarı")
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Fills the shared KUL user from the tbl_user row whose a_id is 1 on connection CONSTR. It
    ''' then builds the list of branch ids linked to that user, using KulFirma as the table-name
    ''' prefix.
    ''' </summary>
    Sub Kul_Yetki_Yukle(ByVal CONSTR As String, ByVal KulFirma As String)
        Dim sorgu As String
        Dim tblSube As New DataTable
        Dim tblKul As DataTable
        Dim tblSubeKul As DataTable

        sorgu = "Select a_id, a_kod, a_adi, a_sifre, a_perid  "
        sorgu = sorgu & " From tbl_user "
        sorgu = sorgu & " Where a_id = 1"
        tblKul = SQL_TABLO(CONSTR, sorgu)

        KUL.KOD = NULN(tblKul, 0, "a_id")
        KUL.ADI = NULA(tblKul, 0, "a_adi")
        KUL.PERSONEL_ID = NULN(tblKul, 0, "a_perid")
        KUL.PERSONEL_ADI = VT_BILGI(KulFirma & "personel", "a_id", "a_adi", NULN(tblKul, 0, "a_perid"))


        sorgu = ""
        sorgu = "SELECT   Sube.a_id, Sube.a_adi"
        sorgu = sorgu & " FROM " & KulFirma & "sube_kul AS SubeKul INNER JOIN"
        sorgu = sorgu & " " & KulFirma & "sube AS Sube ON SubeKul.a_subeid = Sube.a_id"
        sorgu = sorgu & " WHERE SubeKul.a_userid=" & KUL.KOD
        sorgu = sorgu & " ORDER BY a_id"
        tblSubeKul = SQL_TABLO(CONSTR, sorgu)
        ' The list starts with "0" so it is never empty, even with no rows. Ids follow in a_id
        ' order, so branches 3 and 5 give "0,3,5".
        KUL.YETSUBE = "0"
        For i As Integer = 0 To tblSubeKul.Rows.Count - 1
            KUL.YETSUBE += "," & NULA(tblSubeKul, i, "a_id")
        Next
    End Sub
    ''' <summary>
    ''' Compares only the short type name, so a form class with the same name in another namespace
    ''' also counts as open.
    ''' </summary>
    Public Function IsFormOpen(ByVal Frm As Type) As Boolean

        For Each f As Form In Application.OpenForms
            If f.GetType.Name = Frm.Name Then
                Return True
            End If
        Next

        Return False

    End Function
    ''' <summary>
    ''' Decodes Base64 text to a UTF-8 string. It tolerates input where '+' became a space, as form
    ''' or URL decoding does, and where trailing '=' padding was dropped. Any failure, including
    ''' Nothing input, returns an empty string.
    ''' </summary>
    Public Function Base64toStr(ByVal metin As String) As String
        Dim ret As String = metin
        Try
            ret = ret.Replace(" ", "+")
            Dim Mod4 As Integer = ret.Length Mod 4
            ' Pads to a multiple of four, so a length of 10 gets "==". A length of 4n+1 gets
            ' "===", which FromBase64String rejects, so the result is empty.
            If Mod4 > 0 Then
                Dim Tamamla As Integer = 4 - Mod4
                ret = ret & New String("="c, Tamamla)
            End If
            ret = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(ret))
        Catch ex As Exception
            ret = ""
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Inverse of Base64toStr for UTF-8 text. There is no Try here, so Nothing input throws
    ''' ArgumentNullException.
    ''' </summary>
    Public Function strToBase64(ByVal metin As String) As String
        Return System.Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(metin))
    End Function
    ''' <summary>
    ''' Returns the identity number or the tax number from the first row, whichever is filled while
    ''' the other is blank after trimming. When both or neither are filled, it returns an empty
    ''' string. The chosen value is returned untrimmed.
    ''' </summary>
    Public Function TCKNORVKN(ByVal dt As DataTable) As String
        If NULA(dt, 0, "a_tckimlik").Trim.Length > 0 And NULA(dt, 0, "a_vn").Trim.Length < 1 Then
            Return NULA(dt, 0, "a_tckimlik")
        ElseIf NULA(dt, 0, "a_vn").Trim.Length > 0 And NULA(dt, 0, "a_tckimlik").Trim.Length < 1 Then
            Return NULA(dt, 0, "a_vn")
        End If

        Return String.Empty
    End Function

End Module
