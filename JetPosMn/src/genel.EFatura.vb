' Produces what a UBL-TR invoice needs before it is issued and shown: the next e-invoice or
' e-archive number, plus the stylesheet and XSLT design that render the invoice XML as HTML. The
' two ID functions read the company's series and last number from its tbl_efirma row (selected by
' KUL.FIRMA), step the number up or down, store it back, and return series, year and a nine-digit
' zero-padded number. The two writers put ubl.css and general.xslt into tempPath, overwriting
' earlier copies. The HTML the default design produces refers to ubl.css and geliridaresi.jpg by
' bare relative name, so it finds them only when they sit in the same folder.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Text
Imports System.Globalization.CultureInfo
Imports System.Math
Imports eyaz.eyazdll4
Imports EYS = eyaz.eyazdll4
Imports Ionic.Zip
Imports EFYS
Imports System.Reflection
Imports FastReport
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors

Module genel

#Region "JETPOSMN"


#End Region

#Region "TYPES"

    Structure Kdv_Kisim 'Kdv grupları için kullanılacak
        Dim Oran As Double
        Dim Barkod As String
    End Structure
    ''' <summary>
    ''' Plain holder of three public strings. Being a Class, an instance is shared by reference when
    ''' assigned, unlike the Kdv_Kisim structure above, which is copied.
    ''' </summary>
    Class Vol_Bilgi
        Public Vol_Adi As String
        Public Vol_Nosu As String
        Public Vol_Md5 As String
    End Class

#End Region

#Region "Fatura ID Olustur"
    ''' <summary>
    ''' Hands out e-invoice numbers from a counter kept in the database. It reads a_fatseri and
    ''' a_fatno from the company row, moves the number by one, writes it back, and builds the ID
    ''' from series + year + padded number. The counter is saved before the ID is returned, so the
    ''' number counts as used whether or not the caller goes on with the invoice. Calling again with
    ''' geriAl = True steps it back.
    ''' </summary>
    Function FaturaIDOlustur(Tarih As String, Optional geriAl As Boolean = False) As String
        Dim dtFirma As DataTable
        Dim sorgu As String
        Dim FatSeri As String = ""
        Dim TarihParcalari() As String 'Tarih için 
        Dim YeniFatNo As String = ""

        ' Tarih must be in DD.MM.YYYY form. Only the third part, the year, goes into the number.
        ' With fewer than three parts, TarihParcalari(2) throws.
        TarihParcalari = Tarih.Split(".") ' tarihi nokta olan yerden ayırıyoruz. 
        'tarih parametresi GG.AA.YYYY formatındadır.

        sorgu = ""

        'FATURA SERİ
        sorgu = "SELECT a_fatseri , a_fatno"
        sorgu = sorgu & " FROM tbl_efirma"
        sorgu = sorgu & " WHERE a_id =" & KUL.FIRMA
        dtFirma = SQL_TABLO(sorgu, "T", False, False, False)

        ' An empty series falls back to the fixed prefix GIB. Whatever series is used goes
        ' unchanged at the front of the ID, so its length sets the ID's length.
        If NULA(dtFirma, 0, "a_fatseri") <> "" Then
            'eFatura seri nosu eski eFatuara geriye dönük çalışmak istenilirse buradan alınır. 
            'eskiden 2017 öncesi Dr Gİb kodlaması sadece GİB olduğu için
            FatSeri = NULA(dtFirma, 0, "a_fatseri")
        Else
            'Bir sorun varsa eskiden eski e-fatura için o seriyi alması için kodlandığı için bu aşamaya gelirse parametre
            'de seri olsa görmezden gelip sadece GİB alsın.
            FatSeri = "GIB"
        End If

        ' artık fatura no bir sequance almadan tbl_eFirmadan çeker
        '16.08.2017 tarihinde gib yılın her ayını 1 seriye tabi tutmak için uygulamış bu sebeple fatura serisi sıfıra döner bu sebepten her ayın başında erp aya göre tablodaki ilgili veya o anın ayına göre seriyi oluştursun arından devam şeklinde yapargerekiyor
        'biz de buna göre atama yaptık aylık seride ilgili aldığımız denemde faturanın seri nosu ve içeriysek kalınan tarihten itibaren devam senariosu yapıyoruz
        '----------------------------------------------
        '1.  FATURANIN SERİ NOSU 
        '----------------------------------------------
        If geriAl = False Then
            ' YeniFatNo is a String, so the numeric sum is turned into its decimal text here. Its
            ' length then drives the padding in the return. Example: a stored a_fatno of 41 gives
            ' "42". That leaves 9 - 2 = 7 zeros, so the ID is the series, then the four-digit
            ' year, then 000000042. With GIB that is 3 + 4 + 9 = 16 characters. A number longer
            ' than nine digits makes the zero count negative, and New String throws.
            YeniFatNo = NULN(dtFirma, 0, "a_fatno") + 1 'Bir sonraki eFatura no
        Else
            ' Rolling back is symmetric with the forward step. Suppose the stored value is 42
            ' after number 42 was handed out. A geriAl call stores 41 and returns the ID for 41,
            ' so the next forward call issues 42 again.
            YeniFatNo = NULN(dtFirma, 0, "a_fatno") - 1 'Bir önceki eFatura no
        End If

        sorgu = "UPDATE tbl_efirma"
        sorgu = sorgu & " SET"
        sorgu = sorgu & " a_fatno=N'" & YeniFatNo & "'"
        sorgu = sorgu & " WHERE a_id=" & KUL.FIRMA
        ' The new number is written as a Unicode string literal into a_fatno. The return below
        ' reuses the same YeniFatNo, so the stored counter and the returned ID always agree.
        SQL_KOS(sorgu, False)

        'İstediğimiz faturanın ID'sini üret
        Return FatSeri & TarihParcalari(2) & New String("0", 9 - YeniFatNo.Length) & YeniFatNo
    End Function

#End Region

#Region "Arşiv ID Olusturma"
    ''' <summary>
    ''' Same scheme as FaturaIDOlustur, but it uses the a_arsivseri and a_arsivno columns of the
    ''' same company row. E-archive and e-invoice numbers therefore advance independently, and each
    ''' can have its own series. geriAl has the same step-back meaning here.
    ''' </summary>
    Function ArsivIDOlustur(Tarih As String, Optional geriAl As Boolean = False) As String
        Dim dt, dtFirma As DataTable
        Dim sorgu As String
        Dim FatSeri As String = ""
        Dim TarihParcalari() As String 'Tarih için 
        Dim YeniFatNo As String = ""

        ' The year is the third dot-separated part of Tarih. Input without two dots throws when
        ' TarihParcalari(2) is read.
        TarihParcalari = Tarih.Split(".") ' tarihi nokta olan yerden ayırıyoruz. 
        'tarih parametresi GG.AA.YYYY formatındadır.

        sorgu = ""

        'FATURA SERİ
        sorgu = "SELECT a_arsivseri, a_arsivno " & vbCrLf
        ' The vbCrLf breaks only lay out the query text; SQL Server treats them as ordinary
        ' whitespace.
        sorgu = sorgu & " FROM tbl_efirma" & vbCrLf
        sorgu = sorgu & " WHERE a_id = " & KUL.FIRMA
        dtFirma = SQL_TABLO(sorgu, "T", False, False, False)

        If NULA(dtFirma, 0, "a_arsivseri") <> "" Then
            'eFatura seri nosu eski eFatuara geriye dönük çalışmak istenilirse buradan alınır. 
            'eskiden 2017 öncesi Dr Gİb kodlaması sadece GİB olduğu için
            FatSeri = NULA(dtFirma, 0, "a_arsivseri")
        Else
            'Bir sorun varsa eskiden eski e-fatura için o seriyi alması için kodlandığı için bu aşamaya gelirse parametre
            'de seri olsa görmezden gelip sadece GİB alsın.
            FatSeri = "GIB"
        End If

        ' artık fatura no bir sequance almadan tbl_eFirmadan çeker
        '16.08.2017 tarihinde gib yılın her ayını 1 seriye tabi tutmak için uygulamış bu sebeple fatura serisi sıfıra döner bu sebepten her ayın başında erp aya göre tablodaki ilgili veya o anın ayına göre seriyi oluştursun arından devam şeklinde yapargerekiyor
        'biz de buna göre atama yaptık aylık seride ilgili aldığımız denemde faturanın seri nosu ve içeriysek kalınan tarihten itibaren devam senariosu yapıyoruz
        '----------------------------------------------
        '1.  FATURANIN SERİ NOSU 
        '----------------------------------------------
        If geriAl = False Then
            ' Worked the same way as the e-invoice counter: a stored 7 becomes "7", padded with
            ' eight zeros after series and year.
            YeniFatNo = NULN(dtFirma, 0, "a_arsivno") + 1 'Bir sonraki eFatura no
        Else
            YeniFatNo = NULN(dtFirma, 0, "a_arsivno") - 1 'Bir önceki eFatura no
        End If

        sorgu = "UPDATE tbl_efirma" & vbCrLf
        sorgu = sorgu & " SET" & vbCrLf
        ' Writing the counter back is what reserves the number, so a failure after this point
        ' still leaves the counter advanced.
        sorgu = sorgu & " a_arsivno = N'" & YeniFatNo & "'" & vbCrLf
        sorgu = sorgu & " WHERE a_id = " & KUL.FIRMA
        SQL_KOS(sorgu, False)

        'İstediğimiz faturanın ID'sini üret
        Return FatSeri & TarihParcalari(2) & New String("0", 9 - YeniFatNo.Length) & YeniFatNo
    End Function
#End Region

    ''' <summary>
    ''' Builds the stylesheet that the default invoice design links by the name ubl.css. Every call
    ''' rebuilds the whole text and replaces the earlier file.
    ''' </summary>
    Sub EFaturaCSS_Olustur()
        Dim SCSS As String = ""
        ' The pieces are joined with no line breaks, so the whole CSS ends up on one line. The
        ' tabs and the closing braces are what separate the declarations, and browsers accept
        ' this.
        SCSS += "body {"
        SCSS += vbTab & "background-color: #FFFFFF;"
        SCSS += vbTab & "font-family: 'Tahoma', ""Times New Roman"", Times, serif;"
        SCSS += vbTab & "font-size: 11px;"
        SCSS += vbTab & "color: #666666;"
        SCSS += "}"
        SCSS += "h1, h2 {"
        SCSS += vbTab & "padding-bottom: 3px;"
        SCSS += vbTab & "padding-top: 3px;"
        SCSS += vbTab & "margin-bottom: 5px;"
        SCSS += vbTab & "text-transform: uppercase;"
        SCSS += vbTab & "font-family: Arial, Helvetica, sans-serif;"
        SCSS += "}"
        SCSS += "h1 {"
        SCSS += vbTab & "font-size: 1.4em;"
        SCSS += vbTab & "text-transform:none;"
        SCSS += "}"
        SCSS += "h2 {"
        SCSS += vbTab & "font-size: 1em;"
        SCSS += vbTab & "color: brown;"
        SCSS += "}"
        SCSS += "h3 {"
        SCSS += vbTab & "font-size: 1em;"
        SCSS += vbTab & "color: #333333;"
        SCSS += vbTab & "text-align: justify;"
        SCSS += vbTab & "margin: 0;"
        SCSS += vbTab & "padding: 0;"
        SCSS += "}"
        SCSS += "h4 {"
        SCSS += vbTab & "font-size: 1.1em;"
        SCSS += vbTab & "font-style: bold;"
        SCSS += vbTab & "font-family: Arial, Helvetica, sans-serif;"
        SCSS += vbTab & "color: #000000;"
        SCSS += vbTab & "margin: 0;"
        SCSS += vbTab & "padding: 0;"
        SCSS += "}"
        SCSS += "hr{"
        SCSS += "    height:2px;"
        SCSS += vbTab & "color: #000000;"
        SCSS += vbTab & "background-color: #000000;"
        SCSS += vbTab & "border-bottom: 1px solid #000000;"
        SCSS += "}"
        SCSS += "p, ul, ol {"
        SCSS += vbTab & "margin-top: 1.5em;"
        SCSS += "}"
        SCSS += "ul, ol {"
        SCSS += vbTab & "margin-left: 3em;"
        SCSS += "}"
        SCSS += "blockquote {"
        SCSS += vbTab & "margin-left: 3em;"
        SCSS += vbTab & "margin-right: 3em;"
        SCSS += vbTab & "font-style: italic;"
        SCSS += "}"
        SCSS += "a {"
        SCSS += vbTab & "text-decoration: none;"
        SCSS += vbTab & "color: #70A300;"
        SCSS += "}"
        SCSS += "a:hover {"
        SCSS += vbTab & "border: none;"
        SCSS += vbTab & "color: #70A300;"
        SCSS += "}"
        ' The #id selectors from here down match id attributes written by the default XSLT:
        ' despatchTable for the header details, ettnTable for the UUID, lineTable, lineTableTr and
        ' lineTableTd for the item rows, lineTableBudgetTd and budgetContainerTable for the totals
        ' box, and notesTable for the notes.
        SCSS += "#despatchTable{"
        SCSS += vbTab & "border-collapse:collapse;"
        SCSS += vbTab & "font-size:11px;"
        SCSS += vbTab & "float:right;"
        SCSS += vbTab & "border-color:gray;"
        SCSS += "} "
        SCSS += "#ettnTable{"
        SCSS += vbTab & "border-collapse:collapse;"
        SCSS += vbTab & "font-size:11px;"
        SCSS += vbTab & "border-color:gray;"
        SCSS += "}"
        SCSS += "#customerPartyTable{"
        SCSS += vbTab & "border-width: 0px;"
        SCSS += vbTab & "border-spacing: ;"
        SCSS += vbTab & "border-style: inset;"
        SCSS += vbTab & "border-color: gray;"
        SCSS += vbTab & "border-collapse: collapse;"
        SCSS += vbTab & "background-color: "
        SCSS += "}"
        SCSS += "#customerIDTable{"
        SCSS += vbTab & "border-width: 2px;"
        SCSS += vbTab & "border-spacing: ;"
        SCSS += vbTab & "border-style: inset;"
        SCSS += vbTab & "border-color: gray;"
        SCSS += vbTab & "border-collapse: collapse;"
        SCSS += vbTab & "background-color: "
        SCSS += "}"
        SCSS += "#customerIDTableTd{"
        SCSS += vbTab & "border-width: 2px;"
        SCSS += vbTab & "border-spacing: ;"
        SCSS += vbTab & "border-style: inset;"
        SCSS += vbTab & "border-color: gray;"
        SCSS += vbTab & "border-collapse: collapse;"
        SCSS += vbTab & "background-color: "
        SCSS += "}"
        SCSS += "#lineTable{"
        SCSS += vbTab & "border-width:2px;"
        SCSS += vbTab & "border-spacing: ;"
        SCSS += vbTab & "border-style: inset;"
        SCSS += vbTab & "border-color: black;"
        SCSS += vbTab & "border-collapse: collapse;"
        SCSS += vbTab & "background-color: ;"
        SCSS += "}"
        SCSS += "#lineTableTd{"
        SCSS += vbTab & "border-width: 1px;"
        SCSS += vbTab & "padding: 1px;"
        SCSS += vbTab & "border-style: inset;"
        SCSS += vbTab & "border-color: black;"
        SCSS += vbTab & "background-color: white;"
        SCSS += "}"
        SCSS += "#lineTableTr{"
        SCSS += vbTab & "border-width: 1px;"
        SCSS += vbTab & "padding: 0px;"
        SCSS += vbTab & "border-style: inset;"
        SCSS += vbTab & "border-color: black;"
        SCSS += vbTab & "background-color: white;"
        SCSS += vbTab & "-moz-border-radius: ;"
        SCSS += "}"
        SCSS += "#lineTableDummyTd {"
        SCSS += vbTab & "border-width: 1px;"
        SCSS += vbTab & "border-color:white;"
        SCSS += vbTab & "padding: 1px;"
        SCSS += vbTab & "border-style: inset;"
        SCSS += vbTab & "border-color: black;"
        SCSS += vbTab & "background-color: white;"
        SCSS += "}"
        SCSS += "#lineTableBudgetTd{"
        SCSS += "border-width: 2px;"
        SCSS += vbTab & "border-spacing:0px;"
        SCSS += vbTab & "padding: 1px;"
        SCSS += vbTab & "border-style: inset;"
        SCSS += vbTab & "border-color: black;"
        SCSS += vbTab & "background-color: white;"
        SCSS += vbTab & "-moz-border-radius: ;"
        SCSS += "}"
        SCSS += "#notesTable{"
        SCSS += vbTab & "border-width: 2px;"
        SCSS += vbTab & "border-spacing: ;"
        SCSS += vbTab & "border-style: inset;"
        SCSS += vbTab & "border-color: black;"
        SCSS += vbTab & "border-collapse: collapse;"
        SCSS += vbTab & "background-color:"
        SCSS += "}"
        SCSS += "#notesTableTd{"
        SCSS += vbTab & "border-width: 0px;"
        SCSS += vbTab & "border-spacing: ;"
        SCSS += vbTab & "border-style: inset;"
        SCSS += vbTab & "border-color: black;"
        SCSS += vbTab & "border-collapse: collapse;"
        SCSS += vbTab & "background-color:"
        SCSS += "}"
        ' This bare element rule applies to every table, including those without an id, such as
        ' the outer header table of the design.
        SCSS += "table{"
        SCSS += vbTab & "border-spacing:0px;"
        SCSS += "}"
        SCSS += "#budgetContainerTable{"
        SCSS += vbTab & "border-width: 0px;"
        SCSS += vbTab & "border-spacing: 0px;"
        SCSS += vbTab & "border-style: inset;"
        SCSS += vbTab & "border-color: black;"
        SCSS += vbTab & "border-collapse: collapse;"
        SCSS += vbTab & "background-color: ;"
        SCSS += "}"
        SCSS += "td{"
        SCSS += "border-color:gray;"
        SCSS += "}"
        ' Encoding.Default writes in the system's default code page. That is fine while the
        ' stylesheet stays ASCII, as the text above is.
        IO.File.WriteAllText(tempPath & "\ubl.css", SCSS, System.Text.Encoding.Default)
    End Sub

    ''' <summary>
    ''' Writes the invoice design general.xslt beside ubl.css: the company's own design (ozelarsiv.xslt for
    ''' e-archive, ozelfatura.xslt otherwise) when there is one, else the default one below, which shows the
    ''' supplier, the customer, the lines, the taxes and the totals of a UBL-TR invoice.
    ''' </summary>
    Sub EFaturaXSLT_Olustur(ByVal FaturaTur As String, ByVal Tur As String)
        ' The match is exact and case-sensitive on "E-ARŞİV", with the Turkish dotted capital İ.
        ' Any other FaturaTur value, including a lower-case spelling, selects the e-invoice
        ' design.
        Dim Ozel As String = tempPath & If(FaturaTur = "E-ARŞİV", "\ozelarsiv.xslt", "\ozelfatura.xslt")
        If IO.File.Exists(Ozel) Then
            ' A company design wholly replaces the default one; nothing from the literal below is
            ' merged in. Exiting here also means an existing design file wins on every call.
            IO.File.Copy(Ozel, tempPath & "\general.xslt", True)
            Exit Sub
        End If
        ' The same title feeds both the page title and the large heading in the middle header
        ' cell, so the two always match the invoice kind.
        Dim Baslik As String = If(FaturaTur = "E-ARŞİV", "e-Arşiv Fatura", "e-Fatura")
        ' In a VB XML literal a space typed alone inside an element would be dropped as
        ' insignificant whitespace. The embedded " " expressions keep it as real text, and
        ' xsl:text then stops XSLT from stripping it, so joined values such as quantity and unit
        ' stay apart. In the Party template, the person's first and family names print only when
        ' no non-empty PartyName/Name exists. A company party shows its name, and a private buyer
        ' shows the person. The totals loop joins ordinary and withholding tax subtotals in
        ' document order, one row each.
        Dim XSLT = <?xml version="1.0" encoding="UTF-8"?>
                   <xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform"
                       xmlns:inv="urn:oasis:names:specification:ubl:schema:xsd:Invoice-2"
                       xmlns:cac="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"
                       xmlns:cbc="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"
                       exclude-result-prefixes="inv cac cbc">
                       <xsl:output method="html" encoding="UTF-8" indent="yes"/>
                       <xsl:template match="cac:Party">
                           <h4><xsl:value-of select="cac:PartyName/cbc:Name"/><xsl:for-each select="cac:Person[not(../cac:PartyName/cbc:Name != '')]"><xsl:value-of select="cbc:FirstName"/><xsl:text><%= " " %></xsl:text><xsl:value-of select="cbc:FamilyName"/></xsl:for-each></h4>
                           <xsl:for-each select="cac:PostalAddress">
                               <xsl:value-of select="cbc:StreetName"/> No:<xsl:value-of select="cbc:BuildingNumber"/><br/>
                               <xsl:value-of select="cbc:PostalZone"/><xsl:text><%= " " %></xsl:text><xsl:value-of select="cbc:CitySubdivisionName"/> / <xsl:value-of select="cbc:CityName"/><xsl:text><%= " " %></xsl:text><xsl:value-of select="cac:Country/cbc:Name"/><br/>
                           </xsl:for-each>
                           Tel: <xsl:value-of select="cac:Contact/cbc:Telephone"/> Faks: <xsl:value-of select="cac:Contact/cbc:Telefax"/><br/>
                           E-Posta: <xsl:value-of select="cac:Contact/cbc:ElectronicMail"/><br/>
                           Vergi Dairesi: <xsl:value-of select="cac:PartyTaxScheme/cac:TaxScheme/cbc:Name"/><br/>
                           <xsl:for-each select="cac:PartyIdentification/cbc:ID"><xsl:value-of select="@schemeID"/>: <xsl:value-of select="."/><br/></xsl:for-each>
                       </xsl:template>
                       <xsl:template match="/inv:Invoice">
                           <html>
                               <head><title><%= Baslik %></title><link rel="stylesheet" type="text/css" href="ubl.css"/></head>
                               <body style="width:700px">
                                   <table width="100%"><tr>
                                       <td width="40%" valign="top"><xsl:apply-templates select="cac:AccountingSupplierParty/cac:Party"/></td>
                                       <td width="20%" align="center" valign="top"><img src="geliridaresi.jpg" width="91" height="91" alt=""/><h1><%= Baslik %></h1></td>
                                       <td width="40%" valign="top">
                                           <table id="despatchTable" border="1">
                                               <tr><td>Özelleştirme No:</td><td><xsl:value-of select="cbc:CustomizationID"/></td></tr>
                                               <tr><td>Senaryo:</td><td><xsl:value-of select="cbc:ProfileID"/></td></tr>
                                               <tr><td>Fatura Tipi:</td><td><xsl:value-of select="cbc:InvoiceTypeCode"/></td></tr>
                                               <tr><td>Fatura No:</td><td><xsl:value-of select="cbc:ID"/></td></tr>
                                               <tr><td>Fatura Tarihi:</td><td><xsl:value-of select="cbc:IssueDate"/><xsl:text><%= " " %></xsl:text><xsl:value-of select="cbc:IssueTime"/></td></tr>
                                               <xsl:for-each select="cac:DespatchDocumentReference"><tr><td>İrsaliye No:</td><td><xsl:value-of select="cbc:ID"/><xsl:text><%= " " %></xsl:text><xsl:value-of select="cbc:IssueDate"/></td></tr></xsl:for-each>
                                           </table>
                                       </td>
                                   </tr></table>
                                   <hr/>
                                   <table id="customerPartyTable"><tr><td><h4>SAYIN</h4><xsl:apply-templates select="cac:AccountingCustomerParty/cac:Party"/></td></tr></table>
                                   <table id="ettnTable"><tr><td>ETTN:</td><td><xsl:value-of select="cbc:UUID"/></td></tr></table>
                                   <table id="lineTable" width="100%" border="1">
                                       <tr id="lineTableTr"><td>Sıra No</td><td>Mal Hizmet</td><td>Miktar</td><td>Birim Fiyat</td><td>İskonto</td><td>KDV Oranı</td><td>KDV Tutarı</td><td>Mal Hizmet Tutarı</td></tr>
                                       <xsl:for-each select="cac:InvoiceLine">
                                           <tr id="lineTableTr">
                                               <td id="lineTableTd"><xsl:value-of select="cbc:ID"/></td>
                                               <td id="lineTableTd"><xsl:value-of select="cac:Item/cbc:Name"/></td>
                                               <td id="lineTableTd" align="right"><xsl:value-of select="cbc:InvoicedQuantity"/><xsl:text><%= " " %></xsl:text><xsl:value-of select="cbc:InvoicedQuantity/@unitCode"/></td>
                                               <td id="lineTableTd" align="right"><xsl:value-of select="cac:Price/cbc:PriceAmount"/></td>
                                               <td id="lineTableTd" align="right"><xsl:value-of select="cac:AllowanceCharge/cbc:Amount"/></td>
                                               <td id="lineTableTd" align="right">%<xsl:value-of select="cac:TaxTotal/cac:TaxSubtotal/cbc:Percent"/></td>
                                               <td id="lineTableTd" align="right"><xsl:value-of select="cac:TaxTotal/cbc:TaxAmount"/></td>
                                               <td id="lineTableTd" align="right"><xsl:value-of select="cbc:LineExtensionAmount"/></td>
                                           </tr>
                                       </xsl:for-each>
                                   </table>
                                   <table id="budgetContainerTable" align="right" border="1">
                                       <tr><td id="lineTableBudgetTd">Mal Hizmet Toplam Tutarı</td><td id="lineTableBudgetTd" align="right"><xsl:value-of select="cac:LegalMonetaryTotal/cbc:LineExtensionAmount"/></td></tr>
                                       <tr><td id="lineTableBudgetTd">Toplam İskonto</td><td id="lineTableBudgetTd" align="right"><xsl:value-of select="cac:LegalMonetaryTotal/cbc:AllowanceTotalAmount"/></td></tr>
                                       <xsl:for-each select="cac:TaxTotal/cac:TaxSubtotal | cac:WithholdingTaxTotal/cac:TaxSubtotal">
                                           <tr><td id="lineTableBudgetTd">Hesaplanan <xsl:value-of select="cac:TaxCategory/cac:TaxScheme/cbc:Name"/> (%<xsl:value-of select="cbc:Percent"/>)</td><td id="lineTableBudgetTd" align="right"><xsl:value-of select="cbc:TaxAmount"/></td></tr>
                                       </xsl:for-each>
                                       <tr><td id="lineTableBudgetTd">Vergiler Dahil Toplam Tutar</td><td id="lineTableBudgetTd" align="right"><xsl:value-of select="cac:LegalMonetaryTotal/cbc:TaxInclusiveAmount"/></td></tr>
                                       <tr><td id="lineTableBudgetTd">Ödenecek Tutar</td><td id="lineTableBudgetTd" align="right"><xsl:value-of select="cac:LegalMonetaryTotal/cbc:PayableAmount"/><xsl:text><%= " " %></xsl:text><xsl:value-of select="cbc:DocumentCurrencyCode"/></td></tr>
                                   </table>
                                   <br clear="all"/>
                                   <table id="notesTable" width="100%"><tr><td id="notesTableTd"><b>Not: </b><xsl:for-each select="cbc:Note"><xsl:value-of select="."/><br/></xsl:for-each></td></tr></table>
                               </body>
                           </html>
                       </xsl:template>
                   </xsl:stylesheet>
        ' XDocument.Save writes the literal with its UTF-8 declaration, matching the xsl:output
        ' encoding. Like the CSS writer, it replaces any earlier general.xslt in tempPath.
        XSLT.Save(tempPath & "\general.xslt")
    End Sub

End Module
