Imports lannolix.eyazdll4
Public Class EFaturaGoster
    ''' <summary>
    ''' The document's file name without ".xml", used for the cached file, the eyaztemp copies and
    ''' the a_uid in the print-count update.
    ''' </summary>
    Public MyUrl As String = ""
    ''' <summary>
    ''' "G" reads the folder from a_afatyol and prepends a new XML declaration; any other value
    ''' reads a_sfatyol and inserts the stylesheet line after the first line.
    ''' </summary>
    Public MyTur As String = ""
    Public FATURATUR As String = ""
    ''' <summary>
    ''' FATID and FATTUR are texts, handed as Int32 to the stored procedure and passed through Val
    ''' in the print-count update.
    ''' </summary>
    Public FATID As String = ""
    Public FATTUR As String = ""
    ''' <summary>
    ''' When True, the page is printed as soon as it finishes loading, and the form is then hidden.
    ''' </summary>
    Public Yazdir As Boolean = False

    Private Sub EFaturaGoster_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim stilliXml As String = ""
        Dim kaynakXml As String = ""
        Dim KLS As String = ""
        Dim s_sql As String
        Dim RsBs As DataTable
        s_sql = "" : Dim DIZINAR_YOL_DEFAULT As String
        s_sql = "SELECT a_entegrefirma , a_entegrekul, a_entegresifre, a_afatyol , a_sfatyol, a_dfatyol"
        s_sql &= " FROM  tbl_efirma "
        s_sql &= " WHERE a_id=" & KUL.FIRMA
        RsBs = SQL_TABLO(s_sql, "T", False, False, False)

        ' The folder is joined directly to MyUrl, so the configured value must end with a path
        ' separator.
        If MyTur = "G" Then
            DIZINAR_YOL_DEFAULT = NULA(RsBs, 0, "a_afatyol")
        Else
            DIZINAR_YOL_DEFAULT = NULA(RsBs, 0, "a_sfatyol")
        End If

        ' The database copy is fetched only when no cached file exists in the folder, so a file
        ' already on disk is always preferred.
        If IO.File.Exists(DIZINAR_YOL_DEFAULT & MyUrl & ".xml") = False Then
            Dim EntegreSet As New DataSet
            Try
                Using connB = SQL_Fabrika().CreateConnection()
                    connB.ConnectionString = B_SQL
                    connB.Open()
                    Dim cmdB = connB.CreateCommand() : cmdB.CommandText = "efatura_dokuman_getir"
                    Dim myQuery As String = ""
                    cmdB.CommandType = CommandType.StoredProcedure
                    Dim SQLprm As Data.Common.DbParameter
                    SQLprm = cmdB.CreateParameter() : SQLprm.ParameterName = "@Id" : SQLprm.DbType = DbType.Int32
                    SQLprm.Value = FATID
                    cmdB.Parameters.Add(SQLprm)
                    SQLprm = cmdB.CreateParameter() : SQLprm.ParameterName = "@Tur" : SQLprm.DbType = DbType.Int32
                    SQLprm.Value = FATTUR
                    cmdB.Parameters.Add(SQLprm)
                    SQLprm = cmdB.CreateParameter() : SQLprm.ParameterName = "@Kul_Tfrm" : SQLprm.DbType = DbType.String
                    SQLprm.Value = KUL.tfrm
                    cmdB.Parameters.Add(SQLprm)
                    Dim dataAdp = SQL_Fabrika().CreateDataAdapter() : dataAdp.SelectCommand = cmdB
                    EntegreSet = New DataSet
                    Try
                        dataAdp.Fill(EntegreSet, "table")
                        RsBs = EntegreSet.Tables("table")
                    Catch ex As Exception
                        ' If the fill fails, the method leaves here; the Using block still
                        ' disposes the connection.
                        MKUTU("Xml Dosyası Bununamadı " & DIZINAR_YOL_DEFAULT & MyUrl & ".xml", "T", "Uyarı")
                        Exit Sub
                    End Try
                End Using

                ' Opening for output creates or empties the file before the bytes are written. If
                ' there is no row 0 or no a_dosya value, the catch removes that empty file.
                FileSystem.FileOpen(1, DIZINAR_YOL_DEFAULT & MyUrl & ".xml", OpenMode.Output)
                FileSystem.FileClose(1)
                My.Computer.FileSystem.WriteAllBytes(DIZINAR_YOL_DEFAULT & MyUrl & ".xml", RsBs.Rows(0)("a_dosya"), False)
            Catch ex As Exception
                ' Closes file handle 1 in case the failure came after FileOpen.
                FileSystem.FileClose(1)
                ' No document (or a failed write) leaves no empty file behind to be taken for it next time.
                If IO.File.Exists(DIZINAR_YOL_DEFAULT & MyUrl & ".xml") Then IO.File.Delete(DIZINAR_YOL_DEFAULT & MyUrl & ".xml")
            End Try
            If IO.File.Exists(DIZINAR_YOL_DEFAULT & MyUrl & ".xml") = False Then
                MKUTU("Xml Dosyası Bununamadı " & DIZINAR_YOL_DEFAULT & MyUrl & ".xml", "T", "Uyarı")
                Exit Sub
            End If
        End If

        Dim xDoc As New Xml.XmlDocument
        Try
            xDoc.Load(DIZINAR_YOL_DEFAULT & MyUrl & ".xml")
        Catch ex As Exception
            MKUTU("Dosya Okunamdı", "T", "Uyarı")
            Exit Sub
        End Try
        Dim myOzelgorunum As String = ""
        Dim xNode As Xml.XmlNode
        xNode = xDoc.DocumentElement
        ' Only direct children of the root element are scanned. The loop reuses xNode, which is
        ' safe because the collection is taken before the first iteration.
        For Each xNode In xNode.ChildNodes
            Select Case xNode.Name
                Case "cac:AdditionalDocumentReference"
                    For Each xAttachmentNode As Xml.XmlNode In xNode.ChildNodes
                        If xAttachmentNode.Name = "cac:Attachment" Then
                            For Each xEmbeddedDocumentBinaryObject As Xml.XmlNode In xAttachmentNode.ChildNodes
                                ' Only the stylesheet attachment; others, such as an embedded PDF, are not it.
                                If xEmbeddedDocumentBinaryObject.Name = "cbc:EmbeddedDocumentBinaryObject" AndAlso LCase(xEmbeddedDocumentBinaryObject.Attributes("filename")?.Value).EndsWith(".xslt") Then
                                    ' The text of the whole Attachment is taken, which holds the
                                    ' embedded object's base64 text. If several .xslt attachments
                                    ' exist, the last one wins.
                                    myOzelgorunum = xAttachmentNode.InnerText
                                End If
                            Next
                        End If
                    Next
            End Select
        Next
        myOzelgorunum = Base64toStr(myOzelgorunum)


        ' With no embedded stylesheet, EFaturaXSLT_Olustur is asked for one. Otherwise the
        ' embedded stylesheet is written to the general.xslt that the transform loads below.
        If myOzelgorunum = "" Then
            EFaturaXSLT_Olustur(FATURATUR, MyTur)
        Else
            IO.File.WriteAllText(tempPath & "\general.xslt", myOzelgorunum, System.Text.Encoding.UTF8)
        End If

        ' The CSS is generated only once and is then reused from eyaztemp.
        If IO.File.Exists(Application.StartupPath & "\eyaztemp\ubl.css") = False Then
            EFaturaCSS_Olustur()
        End If

        kaynakXml = IO.File.ReadAllText(DIZINAR_YOL_DEFAULT & MyUrl & ".xml", System.Text.Encoding.UTF8)
        If MyTur = "G" Then
            stilliXml = "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf
            stilliXml &= "<?xml-stylesheet type=""text/xsl"" href=""general.xslt""?>" & vbCrLf
            stilliXml &= kaynakXml
        Else
            ' Splitting on vbCr drops the CR but keeps the LF at the start of each following
            ' piece. For example, "<?xml…?>" CR LF "<Invoice>" becomes the declaration, the
            ' stylesheet line with CRLF, then LF "<Invoice>".
            For i = 0 To kaynakXml.Split(vbCr).Length - 1
                stilliXml &= kaynakXml.Split(vbCr)(i)
                If i = 0 Then
                    stilliXml &= "<?xml-stylesheet type=""text/xsl"" href=""general.xslt""?>" & vbCrLf
                End If
            Next
        End If
        Try
            ' If the logo cannot be copied, the page is still shown without it.
            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\geliridaresi.jpg", Application.StartupPath & "\eyaztemp\geliridaresi.jpg", True)
        Catch ex As Exception
        End Try

        ' This only sets the label. The stylesheet actually used here is general.xslt.
        If IO.File.Exists(Application.StartupPath & "\eyaztemp\ozelfatura.xslt") Or IO.File.Exists(Application.StartupPath & "\eyaztemp\ozelarsiv.xslt") Then
            lblFaturaTasarim.Text = "Özel"
        Else
            lblFaturaTasarim.Text = "GİB"
        End If

        ' The stylesheeted copy is written to eyaztemp. The transform below reads this copy, and
        ' the browser fallback navigates to it directly.
        IO.File.WriteAllText(Application.StartupPath & "\eyaztemp\" & MyUrl & ".xml", stilliXml, System.Text.Encoding.UTF8)

        ' The document is turned into HTML here with its XSLT, so the browser needs no XSLT engine of its own.
        Dim XSL As New Xml.Xsl.XslCompiledTransform
        XSL.Load(tempPath & "\general.xslt")
        XSL.Transform(Application.StartupPath & "\eyaztemp\" & MyUrl & ".xml", Application.StartupPath & "\eyaztemp\" & MyUrl & ".html")
        WebBrowser1.Navigate(Application.StartupPath & "\eyaztemp\" & MyUrl & ".html")


    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' A 700 px body fits inside the form's width, which the Resize handler caps at 755.
        WebBrowser1.Document.Body.Style = "width:700px;zoom:100%;overflow-x:hidden;"
        ' This text appears when the browser cannot render the XML.
        If WebBrowser1.DocumentText.IndexOf("XML sayfası görüntülenemiyor") <> -1 Then
            ' The XML with a stylesheet made anew is tried once; if that fails too, the page stays as it is.
            If e.Url.LocalPath.EndsWith(".xml") Then Exit Sub
            EFaturaXSLT_Olustur(FATURATUR, MyTur)
            WebBrowser1.Navigate(Application.StartupPath & "\eyaztemp\" & MyUrl & ".xml")
        Else
            Try
                Dim regKey As Microsoft.Win32.RegistryKey
                ' Sets Internet Explorer's page setup for the current user: backgrounds printed,
                ' no header, footer or font, equal margins on all four sides, and shrink to fit.
                ' If the key cannot be opened or written, the catch shows the page setup dialog
                ' instead.
                regKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Internet Explorer\PageSetup", True)
                Call regKey.SetValue("Print_Background", "yes")
                Call regKey.SetValue("header", "")
                Call regKey.SetValue("footer", "")
                Call regKey.SetValue("font", "")
                Call regKey.SetValue("margin_top", "0.393700")
                Call regKey.SetValue("margin_bottom", "0.393700")
                Call regKey.SetValue("margin_left", "0.393700")
                Call regKey.SetValue("margin_right", "0.393700")
                Call regKey.SetValue("Print_Background", "yes")
                Call regKey.SetValue("Shrink_To_Fit", "yes")
                Call regKey.Close()
            Catch ex As Exception
                WebBrowser1.ShowPageSetupDialog()
            End Try
            If Yazdir Then
                Try
                    WebBrowser1.Print()
                Catch ex As Exception
                    MKUTU(ex.ToString, "T", "Uyarı")
                End Try
                ' The form is hidden rather than closed, so whoever showed it still owns and
                ' closes it.
                Me.Visible = False
            End If
        End If
    End Sub

    Private Sub EFaturaGoster_SizeChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub EFaturaGoster_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Only the width is capped; the height is left free.
        If Me.Size.Width > 755 Then
            Me.Size = New Size(755, Me.Size.Height)
        End If
    End Sub

    Private Sub btnYazdir_Click(sender As Object, e As EventArgs) Handles btnYazdir.Click
        WebBrowser1.ShowPrintDialog()
        If MyTur = "G" Then
            Dim s_sql = String.Empty
            ' Setting the value to 1 marks the document as printed rather than counting prints.
            ' Quotes in MyUrl are doubled because the value is pasted into the SQL text.
            s_sql = "UPDATE " & KUL.tfrm & "efaturalar SET a_yazdirmasayisi = 1 WHERE a_uid = '" & Replace(MyUrl, "'", "''") & "'"
            SQL_KOS_2005(B_SQL, s_sql, True)
        Else
            Dim s_sql = String.Empty
            ' Val turns the id texts into numbers before they are pasted into the SQL; text that
            ' is not a number becomes 0.
            s_sql = "UPDATE " & KUL.tper & "stkhmas SET a_efatyazsay = 1 WHERE a_id = " & Val(FATID) & " AND a_tur = " & Val(FATTUR)
            SQL_KOS_2005(B_SQL, s_sql, True)
        End If
    End Sub

    Private Sub btnBaskiOnizleme_Click(sender As Object, e As EventArgs) Handles btnBaskiOnizleme.Click
        WebBrowser1.ShowPrintPreviewDialog()
    End Sub
End Class
