Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.IO
Imports System.Xml
Imports Ionic.Zip
Imports eyaz
Imports eyaz.eyazdll4

Class IzibizEFatura
    'the login client 
    Private loginService As izibiz_login.AuthenticationWS
    'the web reference from WSDL
    Private service As izibiz_efatura.EFaturaOIB
    'for request header type
    Private requestHeader As izibiz_efatura.REQUEST_HEADERType
    'the web reference from WSDL fro earsiv
    Private requestHeaderArsiv As izibiz_earsiv.REQUEST_HEADERType
    Private ArchiveClient As izibiz_earsiv.EFaturaArchive
    'les not ı dont know  why we need this
    Private requestHeaderAuthentication = New izibiz_login.REQUEST_HEADERType
    'the inbox folder
    Private inboxFolder As String = "D:\temp\INBOX\"

    Sub New()
        Me.initialize()
        ' The callback accepts a server certificate only when SslPolicyErrors is None. Any name
        ' mismatch, chain error or missing certificate rejects the connection. The callback is set
        ' on ServicePointManager, so it applies to every HTTPS call in the process, not only to
        ' this class.
        ServicePointManager.ServerCertificateValidationCallback = Function(sender, certificate, chain, errors) errors = SslPolicyErrors.None
    End Sub

    ''' <summary>
    ''' Fills the three request headers with fixed application, channel, host and reason texts. Each
    ''' header gets its own GUID as CLIENT_TXN_ID. The GUID is generated once here, so every request
    ''' sent through one instance carries the same transaction id until a new instance is built.
    ''' </summary>
    Private Sub initialize()
        'create a new service which it's methods will be used for all sort of operations
        service = New izibiz_efatura.EFaturaOIB()
        'create  default request header

        requestHeader = New izibiz_efatura.REQUEST_HEADERType()
        ' A placeholder that login overwrites. The e-archive header gets no session id at all
        ' until login runs.
        requestHeader.SESSION_ID = "0"
        requestHeader.CLIENT_TXN_ID = System.Guid.NewGuid().ToString()
        requestHeader.APPLICATION_NAME = "NOVASOFT E-FATURA ENTREGRASYONU"
        requestHeader.CHANNEL_NAME = "NOVASOFT"
        requestHeader.HOSTNAME = "HOST-NOVASOFT-DEFAULT"
        requestHeader.REASON = "EFATURA GONDERME VE ALMA ISLEMLERI"
        ' COMPRESSED on this shared header is changed later: getInvoicesSent, getInvoicesReceived
        ' and loadInvoice set it to "N", and sendInvoice sets it back to "Y". The last setter wins
        ' for every later e-invoice call, including GetInvoice, MarkInvoice and GetInvoiceStatus.
        requestHeader.COMPRESSED = "Y"
        requestHeaderArsiv = New izibiz_earsiv.REQUEST_HEADERType()
        requestHeaderArsiv.CLIENT_TXN_ID = System.Guid.NewGuid().ToString()
        requestHeaderArsiv.APPLICATION_NAME = "NOVASOFT E-ARŞİV FATURA ENTEGRASYONU"
        requestHeaderArsiv.CHANNEL_NAME = "NOVASOFT"
        requestHeaderArsiv.HOSTNAME = "HOST-NOVASOFT-DEFAULT"
        requestHeaderArsiv.REASON = "E ARSIV FATURA GONDERME VE ALMA ISLEMLERI"
        requestHeaderArsiv.COMPRESSED = "Y"

        'first create validation object
        requestHeaderAuthentication = New izibiz_login.REQUEST_HEADERType
        ' "-1" is what goes out with the Login request itself. After login this header holds the
        ' real session id and is reused by logout, CheckUser and GetGibUserList.
        requestHeaderAuthentication.SESSION_ID = "-1"
        requestHeaderAuthentication.CLIENT_TXN_ID = System.Guid.NewGuid().ToString()
        requestHeaderAuthentication.APPLICATION_NAME = "NOVASOFT E-FATURA ENTREGRASYONU"
        requestHeaderAuthentication.CHANNEL_NAME = "NOVASOFT"
        requestHeaderAuthentication.HOSTNAME = "HOST-NOVASOFT-DEFAULT"
        requestHeaderAuthentication.REASON = "EFATURA GONDERME VE ALMA ISLEMLERI"
        requestHeaderAuthentication.COMPRESSED = "Y"

    End Sub

    'the login operation, all operations depends on login to return session id
    '2019.09.02
    Public Sub login(ByVal userName As String, ByVal password As String)
        Dim loginRequest = New izibiz_login.LoginRequest()
        loginRequest.USER_NAME = userName
        loginRequest.PASSWORD = password
        ' requestHeaderAuthentication is declared without a type, so it is an Object field and is
        ' cast back at every use.
        loginRequest.REQUEST_HEADER = DirectCast(requestHeaderAuthentication, izibiz_login.REQUEST_HEADERType)
        loginService = New izibiz_login.AuthenticationWS()
        ' If Login throws, loginService is already assigned but all headers keep their earlier
        ' session ids.
        Dim loginResponse = loginService.Login(loginRequest)

        'after we login we make sure we mset all sessıon ıd's to the resies session id
        requestHeader.SESSION_ID = loginResponse.SESSION_ID
        requestHeaderArsiv.SESSION_ID = loginResponse.SESSION_ID
        requestHeaderAuthentication.SESSION_ID = loginResponse.SESSION_ID

    End Sub
    ''' <summary>
    ''' Sends the current session id to Logout on a fresh client and does not inspect the result.
    ''' The headers keep the old session id afterwards, so later calls still send it until login
    ''' runs again.
    ''' </summary>
    Public Sub logout()
        Dim request = New izibiz_login.LogoutRequest()
        request.REQUEST_HEADER = DirectCast(requestHeaderAuthentication, izibiz_login.REQUEST_HEADERType)
        loginService = New izibiz_login.AuthenticationWS()
        Dim result = loginService.Logout(request)
    End Sub

    'this function allows us to check the user for it's alias to send the invoice or to check it's existance in the gib portal
    Public Function CheckUserByIdentifier(ByVal identifier As String) As Boolean
        Dim request = New izibiz_login.CheckUserRequest()
        request.USER = New izibiz_login.GIBUSER()
        request.USER.IDENTIFIER = identifier
        request.REQUEST_HEADER = DirectCast(requestHeaderAuthentication, izibiz_login.REQUEST_HEADERType)
        request.DOCUMENT_TYPE = "INVOICE"
        Dim response = loginService.CheckUser(request)
        If response.USER Is Nothing Then
            Return False
        Else
            ' The loop returns on its first element, so it only tests that the array is non-empty.
            ' An empty array falls through to False.
            For Each user In response.USER
                Return True
            Next
            Return False
        End If
    End Function


    ''' <summary>
    ''' Picks the alias to address an invoice to. It returns an empty string when the service lists
    ''' no user for the identifier.
    ''' </summary>
    Public Function CheckUserByIdentifierToMail(ByVal identifier As String) As String
        Dim request = New izibiz_login.CheckUserRequest()
        request.USER = New izibiz_login.GIBUSER()
        request.USER.IDENTIFIER = identifier
        request.REQUEST_HEADER = DirectCast(requestHeaderAuthentication, izibiz_login.REQUEST_HEADERType)
        request.DOCUMENT_TYPE = "INVOICE"
        Dim response = loginService.CheckUser(request)
        If response.USER Is Nothing Then
            Return ""
        Else
            ' With exactly one user, that user's alias is returned whatever it contains. With two
            ' users, the first alias containing lowercase "pk" wins; for example, aliases "a" and
            ' "xpk" return "xpk". With neither matching, or with three or more users, the method
            ' falls through to the empty string below.
            Select Case response.USER.Length()
                Case 1
                    Return response.USER(0).ALIAS.ToString()
                Case 2
                    For i = 0 To response.USER.Length() - 1
                        If response.USER(i).ALIAS.ToString().IndexOf("pk") <> -1 Then
                            Return response.USER(i).ALIAS.ToString()
                        End If
                    Next
            End Select
            Return ""
        End If
    End Function

    'this function reads from service the invoice 'lists
    Public Sub getInvoice_SentHeaderOnlyList()
        ' Create new Get Inbox Request
        Dim request = New izibiz_efatura.GetInvoiceRequest()
        ' Asks for at most 100 outgoing (DIRECTION OUT) invoices, already-read ones included.
        ' HEADER_ONLY "Y" means the invoice content is not requested.
        Dim invoice_Search_Key_Sent_HeaderOnly = New izibiz_efatura.GetInvoiceRequestINVOICE_SEARCH_KEY()
        invoice_Search_Key_Sent_HeaderOnly.LIMIT = 100
        invoice_Search_Key_Sent_HeaderOnly.LIMITSpecified = True
        invoice_Search_Key_Sent_HeaderOnly.READ_INCLUDED = True
        invoice_Search_Key_Sent_HeaderOnly.READ_INCLUDEDSpecified = True
        invoice_Search_Key_Sent_HeaderOnly.DIRECTION = "OUT"

        request.HEADER_ONLY = "Y"
        request.INVOICE_SEARCH_KEY = invoice_Search_Key_Sent_HeaderOnly
        request.REQUEST_HEADER = requestHeader
        Dim response As izibiz_efatura.INVOICE() = service.GetInvoice(request)


        For Each invoice In response
        Next
    End Sub


    Public Sub getInvoice_ReceivedHeaderOnlyList()
        Dim request = New izibiz_efatura.GetInvoiceRequest()

        ' Same query as the outgoing list but for DIRECTION IN, again limited to 100 invoices,
        ' read ones included, headers only.
        Dim invoice_Search_Key_Received_HeaderOnly = New izibiz_efatura.GetInvoiceRequestINVOICE_SEARCH_KEY()
        invoice_Search_Key_Received_HeaderOnly.LIMIT = 100
        invoice_Search_Key_Received_HeaderOnly.LIMITSpecified = True
        invoice_Search_Key_Received_HeaderOnly.READ_INCLUDED = True
        invoice_Search_Key_Received_HeaderOnly.READ_INCLUDEDSpecified = True
        invoice_Search_Key_Received_HeaderOnly.DIRECTION = "IN"

        request.HEADER_ONLY = "Y"
        request.INVOICE_SEARCH_KEY = invoice_Search_Key_Received_HeaderOnly
        request.REQUEST_HEADER = requestHeader
        'only header 
        Dim response As izibiz_efatura.INVOICE() = service.GetInvoice(request)

        For Each invoice In response
        Next
    End Sub



    ''' <summary>
    ''' Downloads incoming (DIRECTION IN) invoices not yet marked read and writes each one's XML to
    ''' DosyaYer as UUID.xml. It reads the type, note, totals and supplier name from the UBL XML and
    ''' inserts one efaturalar row per new UUID with a_gc 'G' and the given DurumID. Each processed
    ''' invoice is then marked on the service. The return value is the number of rows inserted, not
    ''' the number fetched.
    ''' </summary>
    Public Function getInvoicesSent(ByVal DosyaYer As String, ByVal DurumID As Integer) As Integer
        'Gelen Faturaları Xml formatında belirtilen dosya yerine kaydeder
        Dim logfile = New StreamWriter(Application.StartupPath & "\logGelenFaturalar.txt")
        Dim SqlStrg As String = ""
        Dim MevcutKayit As DataTable
        Dim HataVar As Integer = 0
        Dim OkunduBilgHataVAr As Integer = 0
        Dim fatSayac As Integer = 0

        Dim request = New izibiz_efatura.GetInvoiceRequest()
        Dim invoice_Search_Key_IN = New izibiz_efatura.GetInvoiceRequestINVOICE_SEARCH_KEY()
        ' LIMIT 10 with READ_INCLUDED False means one call handles at most ten invoices. Invoices
        ' marked READ at the end are skipped on the next call. Ones marked UNREAD after a failed
        ' insert are fetched again.
        invoice_Search_Key_IN.LIMIT = 10
        invoice_Search_Key_IN.LIMITSpecified = True
        invoice_Search_Key_IN.READ_INCLUDED = False
        invoice_Search_Key_IN.READ_INCLUDEDSpecified = True
        invoice_Search_Key_IN.DIRECTION = "IN"

        request.HEADER_ONLY = "N"
        request.INVOICE_SEARCH_KEY = invoice_Search_Key_IN
        ' The content must arrive unzipped because it is decoded straight from UTF-8 bytes into
        ' XML text. The "N" stays on the shared header for later calls.
        requestHeader.COMPRESSED = "N"
        request.REQUEST_HEADER = requestHeader
        Dim response As izibiz_efatura.INVOICE() = service.GetInvoice(request)
        Dim contentVal As String
        logfile.WriteLine(response.Length.ToString())
        Dim receivedList As New List(Of String)
        ' Opened in append mode. It gets one line per inserted invoice: UUID, invoice number and
        ' sender.
        Dim logfile2 As New StreamWriter(Application.StartupPath & "\markedInvoices.txt", True)

        For Each invoice In response
            contentVal = Encoding.UTF8.GetString(invoice.CONTENT.Value)
            ' The file is named by UUID and replaces any file of that name. It is written before
            ' the duplicate check, so already-known invoices are rewritten too.
            File.WriteAllText(DosyaYer & "\" & invoice.UUID & ".xml", contentVal, System.Text.Encoding.UTF8)

            Dim xDocument = New XmlDocument()
            Dim xNod As XmlNode
            Dim xNodAl As XmlNode
            Dim FirmaAdres As XmlNode
            Dim vergiSatiri As XmlNode
            Dim vergiSatiri2 As XmlNode
            Dim vergiSatiri3 As XmlNode

            Dim aciklam As String = ""
            Dim FatTur As String = ""
            Dim FatUnvan As String = ""
            Dim VergiTop As Double, ToplamTutar As Double, ToplamIsk As Double


            ' LoadXml throws on malformed content, which ends the whole loop before the logs are
            ' closed.
            xDocument.LoadXml(contentVal)
            xNod = xDocument.DocumentElement()
            ' Only direct children of the root are scanned, matched by qualified name with prefix.
            ' The XML must therefore use the cbc and cac prefixes for these fields to be found.
            For Each xNodAl In xNod.ChildNodes


                If xNodAl.Name = "cbc:InvoiceTypeCode" Then
                    ' Type code SATIS maps to the goods-purchase text. Every other code maps to
                    ' the purchase-return text.
                    If xNodAl.InnerText = "SATIS" Then
                        FatTur = "Mal Alım Faturası"
                    Else
                        FatTur = "Alım İade Faturası"
                    End If
                End If

                If xNodAl.Name = "cbc:Note" Then
                    aciklam = xNodAl.InnerText
                    ' Notes over 1024 characters are cut to their first 1000. For example, a
                    ' 1500-character note keeps 1000, while a 1020-character note stays whole. The
                    ' result then passes through eyazdll4.TIRNAK before going into the SQL text.
                    ' With several cbc:Note elements, the last one wins.
                    If aciklam.Length > 1024 Then
                        aciklam = aciklam.Substring(0, 1000)
                    End If
                    aciklam = eyazdll4.TIRNAK(aciklam)
                End If

                If xNodAl.Name = "cac:TaxTotal" Then
                    For Each vergiSatiri In xNodAl.ChildNodes
                        If vergiSatiri.Name = "cbc:TaxAmount" Then
                            ' Val reads the leading number using a period as decimal separator and
                            ' stops at the first other character. So "180.50" gives 180.5, and
                            ' text with no leading number gives 0. With several TaxTotal elements,
                            ' the last TaxAmount read wins.
                            VergiTop = Val(vergiSatiri.InnerText)
                        End If
                    Next
                End If

                If xNodAl.Name = "cac:LegalMonetaryTotal" Then
                    For Each vergiSatiri In xNodAl.ChildNodes
                        If vergiSatiri.Name = "cbc:TaxInclusiveAmount" Then
                            ' TaxInclusiveAmount becomes the stored invoice total, and
                            ' AllowanceTotalAmount the stored discount total.
                            ToplamTutar = Val(vergiSatiri.InnerText)
                        End If
                        If vergiSatiri.Name = "cbc:AllowanceTotalAmount" Then
                            ToplamIsk = Val(vergiSatiri.InnerText)
                        End If
                    Next
                End If


                ' Follows AccountingSupplierParty, then Party, then PartyName, then Name to get
                ' the supplier title. When none is found, the header's SENDER is stored instead.
                If xNodAl.Name = "cac:AccountingSupplierParty" Then
                    For Each vergiSatiri In xNodAl.ChildNodes
                        If vergiSatiri.Name = "cac:Party" Then
                            For Each vergiSatiri2 In vergiSatiri.ChildNodes
                                If vergiSatiri2.Name = "cac:PartyName" Then
                                    For Each vergiSatiri3 In vergiSatiri2.ChildNodes
                                        If vergiSatiri3.Name = "cbc:Name" Then
                                            FatUnvan = vergiSatiri3.InnerText
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If

            Next

            SqlStrg = ""
            SqlStrg = "SELECT a_gc, a_tur, a_uid"
            SqlStrg = SqlStrg & " FROM " & KUL.tfrm & "efaturalar"
            ' Quotes in the UUID are doubled before it goes into the query. The table name is
            ' KUL.tfrm followed by efaturalar.
            SqlStrg = SqlStrg & " WHERE a_gc='G' AND a_uid ='" & Replace(invoice.UUID, "'", "''") & "'"
            MevcutKayit = SQL_TABLO(SqlStrg, "F", False, False, False)
            ' A UUID not yet stored is inserted. An existing one is only logged, marked READ and
            ' counted, and that count triggers the read-status warning after the loop.
            If MevcutKayit.Rows.Count = 0 Then
                SqlStrg = ""
                SqlStrg = "INSERT INTO " & KUL.tfrm & "efaturalar"
                SqlStrg = SqlStrg & " (a_gc, a_uid, a_bno, a_unvan, a_tarih, a_ack, a_tuttop, a_kdvtop, a_isktop, a_durum)"
                SqlStrg = SqlStrg & " VALUES ( "
                SqlStrg = SqlStrg & " N'G',"
                SqlStrg = SqlStrg & "  '" & Replace(invoice.UUID, "'", "''") & "',"
                SqlStrg = SqlStrg & " N'" & Replace(invoice.ID, "'", "''") & "',"
                If FatUnvan <> "" Then
                    SqlStrg = SqlStrg & " N'" & Replace(FatUnvan, "'", "''") & "',"
                Else
                    SqlStrg = SqlStrg & " N'" & Replace(invoice.HEADER.SENDER, "'", "''") & "',"
                End If
                SqlStrg = SqlStrg & " N'" & TTAR.TR2UK(CStr(invoice.HEADER.ISSUE_DATE)) & "',"
                SqlStrg = SqlStrg & " N'" & aciklam & "',"
                ' The three Double totals and DurumID are concatenated unquoted, using their
                ' default string conversion.
                SqlStrg = SqlStrg & "   " & ToplamTutar & ","
                SqlStrg = SqlStrg & "   " & VergiTop & ","
                SqlStrg = SqlStrg & "   " & ToplamIsk & " ,"
                SqlStrg = SqlStrg & "   " & DurumID & ""
                SqlStrg = SqlStrg & ")"
                ' On success the invoice is counted, listed, logged and marked READ. On failure it
                ' is marked UNREAD so a later call fetches it again, and the error flag is set.
                If SQL_KOS(SqlStrg, True) Then
                    fatSayac = fatSayac + 1
                    receivedList.Add(invoice.UUID)
                    logfile2.WriteLine(String.Format("{0},{1},{2}", invoice.UUID.ToString(), invoice.ID, invoice.HEADER.SENDER))
                    markInvoice(invoice, izibiz_efatura.MarkInvoiceRequestMARKValue.READ)
                Else
                    logfile.WriteLine(String.Format("Insert Fail,{0},{1},{2},{3}", invoice.UUID.ToString(), invoice.ID, invoice.HEADER.SENDER, SqlStrg))
                    markInvoice(invoice, izibiz_efatura.MarkInvoiceRequestMARKValue.UNREAD)
                    HataVar = 1
                End If

            Else
                logfile.WriteLine(String.Format("Already exist,{0},{1},{2},{3}", invoice.UUID.ToString(), invoice.ID, invoice.HEADER.SENDER, SqlStrg))
                markInvoice(invoice, izibiz_efatura.MarkInvoiceRequestMARKValue.READ)
                OkunduBilgHataVAr = OkunduBilgHataVAr + 1
            End If
        Next
        ' Closing both writers here pushes their buffered lines to disk.
        logfile2.Flush()
        logfile2.Close()
        logfile.Flush()
        logfile.Close()
        ' The Integer flags are used as conditions, so any non-zero value counts as True. Each
        ' message box appears at most once per call, however many invoices failed or already
        ' existed.
        If HataVar Then
            MKUTU("Fatura Ekleme Hatası" & vbNewLine & "Lütfen Destek Ekibiniz ile İletişime Geçiniz", "T", "Uyarı")
        End If
        If OkunduBilgHataVAr Then
            MKUTU("Fatura Okundu Bilgisi Hatalıdır." & vbNewLine & "Lütfen Destek Ekibiniz ile İletişime Geçiniz", "T", "Uyarı")
        End If
        Return fatSayac
    End Function

    ''' <summary>
    ''' Fetches up to 100 unread incoming invoices with content and saves each under inboxFolder as
    ''' its ID with an .xml extension. Each one is then marked READ with its own MarkInvoice call.
    ''' Nothing is written to the database.
    ''' </summary>
    Public Sub getInvoicesReceived()
        Dim request = New izibiz_efatura.GetInvoiceRequest()
        Dim invoice_Search_Key_IN = New izibiz_efatura.GetInvoiceRequestINVOICE_SEARCH_KEY()
        invoice_Search_Key_IN.LIMIT = 100
        invoice_Search_Key_IN.LIMITSpecified = True
        invoice_Search_Key_IN.READ_INCLUDED = False
        invoice_Search_Key_IN.READ_INCLUDEDSpecified = True
        invoice_Search_Key_IN.DIRECTION = "IN"

        request.HEADER_ONLY = "N"
        request.INVOICE_SEARCH_KEY = invoice_Search_Key_IN
        ' saveInvoice writes the content as text, so it is asked for unzipped.
        requestHeader.COMPRESSED = "N"
        request.REQUEST_HEADER = requestHeader
        Dim response As izibiz_efatura.INVOICE() = service.GetInvoice(request)

        For Each invoice In response
            saveInvoice(invoice)
            markInvoice(invoice, izibiz_efatura.MarkInvoiceRequestMARKValue.READ)
        Next
    End Sub
    ''' <summary>
    ''' Marks the invoice with the given number and UUID as UNREAD, so searches with READ_INCLUDED
    ''' False return it again. Only ID and UUID are filled in the invoice object sent.
    ''' </summary>
    Public Sub markInvoiceManual(ByVal ID As String, ByVal UUID As String)
        Dim invoiceArray(0) As izibiz_efatura.INVOICE
        Dim InvoiceC = New izibiz_efatura.INVOICE()
        InvoiceC.ID = ID
        InvoiceC.UUID = UUID
        invoiceArray(0) = InvoiceC


        Dim requestMark = New izibiz_efatura.MarkInvoiceRequest()
        Dim requestMarkContent = New izibiz_efatura.MarkInvoiceRequestMARK() With {
            .INVOICE = invoiceArray,
            .value = izibiz_efatura.MarkInvoiceRequestMARKValue.UNREAD,
            .valueSpecified = True
        }
        requestMark.MARK = requestMarkContent
        requestMark.REQUEST_HEADER = requestHeader
        Dim responseMark = service.MarkInvoice(requestMark)

    End Sub

    'this is to mark a invoice as a read invoice
    Private Sub markInvoiceList(ByVal invoiceList As izibiz_efatura.INVOICE())
        ' Marks every invoice in the array READ with a single MarkInvoice call, where markInvoice
        ' makes one call per invoice.
        Dim request = New izibiz_efatura.MarkInvoiceRequest()
        Dim requestMark = New izibiz_efatura.MarkInvoiceRequestMARK() With {
            .INVOICE = invoiceList,
            .value = izibiz_efatura.MarkInvoiceRequestMARKValue.READ,
            .valueSpecified = True
        }

        request.MARK = requestMark
        request.REQUEST_HEADER = requestHeader
        Dim responseMark = service.MarkInvoice(request)
    End Sub


    'not that read includes unread and read , one could understand by seeing the problem that yes read include unread and read , so if it's included i can put to read which i'm fairly sure , is secound option.
    Public Sub markInvoice(ByVal invoice As izibiz_efatura.INVOICE, Optional ByVal markStyle As izibiz_efatura.MarkInvoiceRequestMARKValue = izibiz_efatura.MarkInvoiceRequestMARKValue.READ)
        'the mos variative of argument type reflects it , it's May MArkInvoiceRequestMARKValue that have just two values readed and unread.
        'first i put the read flag
        Dim Request = New izibiz_efatura.MarkInvoiceRequest()
        ' Wraps the single invoice in a one-element array. markStyle defaults to READ.
        ' valueSpecified True is what makes the serializer send the value.
        Dim requestMarkRead = New izibiz_efatura.MarkInvoiceRequestMARK()
        requestMarkRead.INVOICE = New izibiz_efatura.INVOICE(0) {}
        requestMarkRead.INVOICE(0) = invoice
        requestMarkRead.value = markStyle
        requestMarkRead.valueSpecified = True
        Request.MARK = requestMarkRead
        Request.REQUEST_HEADER = requestHeader
        Dim response = service.MarkInvoice(Request)
    End Sub

    Private Sub logInvoice(ByVal invoice As izibiz_efatura.INVOICE)
    End Sub
    ''' <summary>
    ''' CreateDirectory also creates any missing parent folders.
    ''' </summary>
    Private Sub createInboxIfDoesNotExist(ByVal inboxFolder As String)
        If Not Directory.Exists(inboxFolder) Then
            Directory.CreateDirectory(inboxFolder)
        End If
    End Sub

    ''' <summary>
    ''' Decodes CONTENT as UTF-8 and writes it unchanged to a file named by invoice number,
    ''' replacing any earlier file of that name. It relies on the caller having set COMPRESSED to
    ''' "N".
    ''' </summary>
    Private Sub saveInvoice(ByVal invoice As izibiz_efatura.INVOICE)
        createInboxIfDoesNotExist(inboxFolder)
        Dim invoiceHeader As izibiz_efatura.INVOICEHEADER
        invoiceHeader = invoice.HEADER
        Dim invoiceContentString As String = Encoding.UTF8.GetString(invoice.CONTENT.Value)
        Dim xmlFileFullName As String = Path.Combine(inboxFolder, Convert.ToString(invoice.ID) & ".xml")
        Using writer = New StreamWriter(xmlFileFullName, False, Encoding.UTF8)
            writer.Write(invoiceContentString)
            writer.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Sends one invoice from the sender VKN and alias to the receiver VKN and alias. The XML is
    ''' zipped into a single entry named x.xml and sent as the content, and the header is flagged as
    ''' compressed to match. The service response is not read.
    ''' </summary>
    Public Sub sendInvoice(ByVal fromVkn As String, ByVal fromAlias As String, ByVal toVkn As String, ByVal toAlias As String, ByVal invoiceXml As String, FatTur As Integer, FatID As Long)
        'send the invoice
        Dim InvoiceID As String = ""
        Dim request = New izibiz_efatura.SendInvoiceRequest()
        request.SENDER = New izibiz_efatura.SendInvoiceRequestSENDER() With {
        .vkn = fromVkn,
        .[alias] = fromAlias
        }
        request.RECEIVER = New izibiz_efatura.SendInvoiceRequestRECEIVER() With {
            .vkn = toVkn,
            .[alias] = toAlias
        }
        request.REQUEST_HEADER = requestHeader
        ' request.REQUEST_HEADER is the shared requestHeader object. This assignment therefore
        ' also switches later GetInvoice and MarkInvoice calls to compressed until another method
        ' sets "N".
        request.REQUEST_HEADER.COMPRESSED = "Y"
        'we need to couple the settings of the invoice that we're about to send that's why we pass
        'the whole object to the function that would be invoiceXml
        Dim newInvoiceList = New List(Of izibiz_efatura.INVOICE)()
        Dim newInvoice = New izibiz_efatura.INVOICE()
        'generate base64 down here
        Dim invoiceBinary = New izibiz_efatura.base64Binary()
        Dim bytes1 As Byte()
        'İf file is to be zipped
        bytes1 = Encoding.UTF8.GetBytes(invoiceXml)
        Dim zip1 = New ZipFile()
        zip1.AddEntry("x.xml", bytes1)
        ' The zip goes through a file named temp.zip in the current working directory. The file is
        ' read back whole into the byte array and then deleted.
        zip1.Save("temp.zip")
        Dim fs = New FileStream("temp.zip", FileMode.Open, FileAccess.Read)
        Dim zipbytes1 = New Byte(CInt(fs.Length) - 1) {}
        fs.Read(zipbytes1, 0, CInt(fs.Length))
        fs.Close()
        File.Delete("temp.zip")
        invoiceBinary.Value = zipbytes1
        newInvoice.CONTENT = invoiceBinary
        newInvoiceList.Add(newInvoice)


        request.INVOICE = newInvoiceList.ToArray()
        'send response
        service.SendInvoice(request)


    End Sub

    ''' <summary>
    ''' Uploads one invoice to the e-archive service, zipped the same way as sendInvoice, with
    ''' e-archive flag Y, type NORMAL, sub-status NEW and e-mail delivery to the given address. It
    ''' returns the service's short error description, or the fixed success text when ERROR_TYPE is
    ''' Nothing. It uses requestHeaderArsiv, which carries a session id only after login.
    ''' </summary>
    Public Function SendEarchive(ByVal invoiceXml As String, ByVal email As String) As String
        'earsiv connection
        ArchiveClient = New izibiz_earsiv.EFaturaArchive()
        Dim archiveRequest = New izibiz_earsiv.ArchiveInvoiceExtendedRequest()
        Dim archiveContents(0) As izibiz_earsiv.ArchiveInvoiceExtendedContentINVOICE_PROPERTIES
        Dim archiveContent = New izibiz_earsiv.ArchiveInvoiceExtendedContentINVOICE_PROPERTIES()
        archiveRequest.REQUEST_HEADER = requestHeaderArsiv
        archiveContent.EARSIV_FLAG = izibiz_earsiv.FLAG_VALUE.Y
        Dim earsiv_properties = New izibiz_earsiv.EARSIV_PROPERTIES()
        earsiv_properties.EARSIV_TYPE = izibiz_earsiv.EARSIV_TYPE_VALUE.NORMAL
        earsiv_properties.SUB_STATUS = izibiz_earsiv.SUB_STATUS_VALUE.NEW
        earsiv_properties.EARSIV_EMAIL_FLAG = izibiz_earsiv.FLAG_VALUE.Y
        ' The flag is set just above, so this branch always runs. The address list then holds
        ' exactly the one email passed in.
        If earsiv_properties.EARSIV_EMAIL_FLAG = izibiz_earsiv.FLAG_VALUE.Y Then
            earsiv_properties.EARSIV_EMAIL = {email}
        End If
        archiveContent.EARSIV_PROPERTIES = earsiv_properties
        'contentB for content binary and archiveInvoiceExtendedContent for array with contents
        Dim contentB = New izibiz_earsiv.base64Binary()
        Dim byte1 As Byte()
        byte1 = Encoding.UTF8.GetBytes(invoiceXml)
        Dim zip1 = New ZipFile()
        zip1.AddEntry("x.xml", byte1)
        zip1.Save("temp.zip")
        Dim fs = New FileStream("temp.zip", FileMode.Open, FileAccess.Read)
        Dim zipbytes1 = New Byte(CInt(fs.Length) - 1) {}
        fs.Read(zipbytes1, 0, CInt(fs.Length))
        fs.Close()
        File.Delete("temp.zip")
        contentB.Value = zipbytes1
        archiveContent.INVOICE_CONTENT = contentB
        archiveContents(0) = archiveContent
        archiveContent.INVOICE_CONTENT.Value = contentB.Value
        archiveRequest.ArchiveInvoiceExtendedContent = archiveContents
        Dim archiveResult As izibiz_earsiv.ArchiveInvoiceExtendedResponse = ArchiveClient.WriteToArchiveExtended(archiveRequest)
        If archiveResult.ERROR_TYPE IsNot Nothing Then
            Return archiveResult.ERROR_TYPE.ERROR_SHORT_DES
        Else
            ' The fixed success text returned when the service reports no error.
            Return "Yükleme Başarılı"
        End If

    End Function

    ''' <summary>
    ''' Returns every user in the login service's GIB user list as a DataTable of identifier, title,
    ''' alias and registration time. The alias goes into the a_eposta column. It calls loginService,
    ''' so login must run first.
    ''' </summary>
    Public Function getUserList() As DataTable
        Dim req = New izibiz_login.GetGibUserListRequest()
        req.REQUEST_HEADER = DirectCast(requestHeaderAuthentication, izibiz_login.REQUEST_HEADERType)
        Dim gibUsers As New DataTable

        gibUsers.Columns.Add("a_vn", GetType(String))
        gibUsers.Columns.Add("a_unvan", GetType(String))
        gibUsers.Columns.Add("a_eposta", GetType(String))
        gibUsers.Columns.Add("a_etarih", GetType(Date))
        Dim res = loginService.GetGibUserList(req)
        Dim sb As New StringBuilder
        Dim strTemp As String = ""
        For Each user As izibiz_login.GIBUSER In res.Item
            gibUsers.Rows.Add(user.IDENTIFIER, user.TITLE, user.ALIAS, user.REGISTER_TIME)
        Next

        Return gibUsers

    End Function

    ''' <summary>
    ''' Looks up one e-invoice by UUID alone and returns its STATUS text. If the reply has no
    ''' INVOICE_STATUS, reading STATUS throws.
    ''' </summary>
    Public Function getInvoiceStatus(ByVal UUID As String) As String
        'we need just three parameters at leas object would be required just to get it
        'setting UUID
        Dim invoiceC = New izibiz_efatura.INVOICE() With {
            .UUID = UUID
        }
        Dim Response As izibiz_efatura.GetInvoiceStatusResponse
        Dim Request = New izibiz_efatura.GetInvoiceStatusRequest() With {
            .INVOICE = invoiceC,
            .REQUEST_HEADER = requestHeader
        }
        Response = service.GetInvoiceStatus(Request)
        Return Response.INVOICE_STATUS.STATUS
    End Function

    ''' <summary>
    ''' Returns a two-element array for the first invoice in the reply: index 0 is the archive
    ''' status and index 1 is the e-mail status. A reply with no invoice throws at the INVOICE(0)
    ''' access.
    ''' </summary>
    Public Function getEarchiveStatus(ByVal UUID As String) As String()
        Dim UUIDList = New String(0) {}
        UUIDList(0) = UUID
        ArchiveClient = New izibiz_earsiv.EFaturaArchive()
        Dim archiveRequest = New izibiz_earsiv.GetEArchiveInvoiceStatusRequest() With {
            .REQUEST_HEADER = requestHeaderArsiv,
            .UUID = UUIDList
        }
        Dim result = ArchiveClient.GetEArchiveInvoiceStatus(archiveRequest)
        Dim stat(1) As String
        stat(0) = result.INVOICE(0).HEADER.STATUS
        stat(1) = result.INVOICE(0).HEADER.EMAIL_STATUS
        Return stat

    End Function

    ''' <summary>
    ''' Cancels an e-archive invoice by UUID with the given total. It first queries the archive
    ''' status. When that status is "201", it returns True with errorStr "201" and sends no cancel
    ''' request. Otherwise it returns True when the cancel reply has no ERROR_TYPE, and False with
    ''' the short error text in errorStr.
    ''' </summary>
    Public Function EarchiveCancel(ByVal UUID As String, ByVal FatTutTop As Decimal, ByRef errorStr As String) As Boolean
        Dim archiveRequestCancel = New izibiz_earsiv.CancelEArchiveInvoiceRequest()
        Dim cancelContents(0) As izibiz_earsiv.CancelEArchiveInvoiceRequestCancelEArsivInvoiceContent
        Dim cancelContent = New izibiz_earsiv.CancelEArchiveInvoiceRequestCancelEArsivInvoiceContent()
        archiveRequestCancel.REQUEST_HEADER = requestHeaderArsiv
        cancelContent.FATURA_UUID = UUID
        cancelContent.UPLOAD_FLAG = izibiz_earsiv.FLAG_VALUE.Y
        ' New Date(0) is zero ticks, the minimum DateTime value.
        cancelContent.IPTAL_TARIHI = New Date(0)
        cancelContent.TOPLAM_TUTAR = FatTutTop
        'archive control 
        'arsiv kontrol
        Dim UUIDList = New String(0) {}
        UUIDList(0) = UUID
        ' This client is also used for the cancel call below, so it has to exist before both
        ' requests.
        ArchiveClient = New izibiz_earsiv.EFaturaArchive()
        Dim archiveRequest = New izibiz_earsiv.GetEArchiveInvoiceStatusRequest() With {
           .REQUEST_HEADER = requestHeaderArsiv,
           .UUID = UUIDList
       }
        Dim result = ArchiveClient.GetEArchiveInvoiceStatus(archiveRequest)
        ' The status is compared as text.
        If result.INVOICE(0).HEADER.STATUS = "201" Then
            errorStr = "201"
            Return True
        End If

        cancelContents(0) = cancelContent
        archiveRequestCancel.CancelEArsivInvoiceContent = cancelContents
        Dim archiveResultCancel As izibiz_earsiv.CancelEArchiveInvoiceResponse = ArchiveClient.CancelEArchiveInvoice(archiveRequestCancel)
        If archiveResultCancel.ERROR_TYPE Is Nothing Then
            Return True
        Else
            errorStr = archiveResultCancel.ERROR_TYPE.ERROR_SHORT_DES
            Return False
        End If
    End Function

    ''' <summary>
    ''' Loads one invoice to the e-invoice service as plain UTF-8 bytes with no zipping. The
    ''' COMPRESSED "N" set on the shared header matches this and stays for later calls. The service
    ''' response is not read.
    ''' </summary>
    Public Sub loadInvoice(ByVal StrXml As String)
        Dim Request = New izibiz_efatura.LoadInvoiceRequest() With {
            .REQUEST_HEADER = requestHeader
            }

        '2020.11.04 Zipleme kapatıldı.
        Request.REQUEST_HEADER.COMPRESSED = "N"

        'we need to couple the settings of the invoice that we're about to send that's why we pass
        'the whole object to the function that would be fileName
        Dim InvoiceC = New izibiz_efatura.INVOICE()
        Dim newInvoiceList = New List(Of izibiz_efatura.INVOICE)()
        'generate base64 down here
        Dim invoiceBinary = New izibiz_efatura.base64Binary()
        Dim bytes1 As Byte()
        bytes1 = Encoding.UTF8.GetBytes(StrXml)
        'invoiceBinary-ContentB
        invoiceBinary.Value = bytes1
        InvoiceC.CONTENT = invoiceBinary
        newInvoiceList.Add(InvoiceC)

        Request.INVOICE = newInvoiceList.ToArray()
        'send response
        service.LoadInvoice(Request)

    End Sub

End Class
