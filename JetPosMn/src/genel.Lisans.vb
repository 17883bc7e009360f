' Holds helper functions of the genel module. One turns a saved per-user, per-form date-filter row
' from tbl_TarFil into a start-date text, and two map a price-type number to a display label and
' to a VAT-adjusted price. Others return the running file's version, check a row-count limit in
' demo mode, map a number through a fixed 0–255 table, and gather machine and hardware details
' into one text. These functions keep no state of their own here; they read module-level values
' such as KUL, TTAR and demo_mod and query through SQL_TABLO.
Imports EyazWorks
Imports eyaz.eyazdll4
Imports EFYS
Imports Microsoft.Win32
Partial Module genel
    ''' <summary>
    ''' Returns a start date as text for a form's saved date filter. It reads the current user's row
    ''' for this form, takes base set 1 or 2 from Nosu, picks a base date, then shifts it by Sabit
    ''' units; with no offset the base date itself. A missing row or an unknown setting falls back
    ''' to today (TTAR.TARIH).
    ''' </summary>
    Public Function TARIH_FILTE_OKU(ByVal Nosu As Integer, ByVal Form_Adi As String) As String
        Dim Sorgu As String = ""
        Dim Dt As New DataTable, sDeger As String = "", sFonks As String = "", Sabit As Integer = 0
        TARIH_FILTE_OKU = ""
        Sorgu = "SELECT  a_id, a_projeadi, a_formadi, a_user, a_deger1, a_fonks1, a_sabit1, a_deger2, a_fonks2, a_sabit2"
        Sorgu &= " FROM tbl_TarFil"
        ' Single quotes in the form name are doubled so the name stays one SQL string literal. Val
        ' turns the user code into a number, so a non-numeric code becomes 0 and is matched as
        ' user 0.
        Sorgu &= " WHERE (a_projeadi = N'T-SET_ML') AND (a_formadi = N'" & Replace(Form_Adi, "'", "''") & "') AND (a_user = " & Val(KUL.KOD) & ")"
        Dt = SQL_TABLO(Sorgu, "T", False, False, False)
        ' Only row 0 is read, so if several rows match one user and form, the first one returned
        ' is used.
        If Dt.Rows.Count <> 0 Then
            Select Case Nosu
                Case 1
                    sDeger = NULA(Dt, 0, "a_deger1")
                    sFonks = NULA(Dt, 0, "a_fonks1")
                    Sabit = NULN(Dt, 0, "a_sabit1")
                Case 2
                    sDeger = NULA(Dt, 0, "a_deger2")
                    sFonks = NULA(Dt, 0, "a_fonks2")
                    Sabit = NULN(Dt, 0, "a_sabit2")
                Case Else
                    TARIH_FILTE_OKU = TTAR.TARIH
                    Exit Function
            End Select
            ' sDeger must match one of these texts exactly, number prefix included. Any other
            ' value, even an empty one, returns today and skips the offset step entirely.
            Select Case sDeger
                Case "01 Bugün"
                    TARIH_FILTE_OKU = TTAR.TARIH
                Case "02 Yılın Başı"
                    ' The base date is built as day.month.year text from the system clock, so the
                    ' CDate calls below rely on the current culture accepting day before month.
                    TARIH_FILTE_OKU = "01.01." & Microsoft.VisualBasic.Now.Year
                Case "03 Yılın Sonu"
                    TARIH_FILTE_OKU = "31.12." & Microsoft.VisualBasic.Now.Year
                Case "04 Ayın Başı"
                    TARIH_FILTE_OKU = "01." & TTAR.S_AY(TTAR.TARIH) & "." & Microsoft.VisualBasic.Now.Year
                Case "05 Ayın Sonu"
                    ' The day part comes from TTAR.AY_SONU_BUL for the current month and year,
                    ' joined with the same month and year parts that case 04 uses.
                    TARIH_FILTE_OKU = TTAR.AY_SONU_BUL(Microsoft.VisualBasic.Now.Month, Microsoft.VisualBasic.Now.Year) & "." & TTAR.S_AY(TTAR.TARIH) & "." & Microsoft.VisualBasic.Now.Year
                Case Else
                    TARIH_FILTE_OKU = TTAR.TARIH : Exit Function
            End Select
            ' Sabit is a count of units and the minus cases negate it. For example, a stored Sabit
            ' of 2 with "-Hafta" moves the date 2 × 7 = 14 days back, and with "+Ay" two calendar
            ' months forward.
            Select Case sFonks
                Case "+Gün"
                    ' The Date that DateAdd returns is turned back into text by the String return
                    ' type, so after an offset the output follows the current culture's format
                    ' rather than the day.month.year text built above.
                    TARIH_FILTE_OKU = Microsoft.VisualBasic.DateAdd(DateInterval.Day, Sabit, CDate(TARIH_FILTE_OKU))
                Case "-Gün"
                    TARIH_FILTE_OKU = Microsoft.VisualBasic.DateAdd(DateInterval.Day, Sabit * -1, CDate(TARIH_FILTE_OKU))
                Case "+Hafta"
                    TARIH_FILTE_OKU = Microsoft.VisualBasic.DateAdd(DateInterval.Day, Sabit * 7, CDate(TARIH_FILTE_OKU))
                Case "-Hafta"
                    TARIH_FILTE_OKU = Microsoft.VisualBasic.DateAdd(DateInterval.Day, Sabit * 7 * -1, CDate(TARIH_FILTE_OKU))
                Case "+Ay"
                    ' Month and year steps keep the day where possible. DateAdd clamps a day that
                    ' does not exist, so a 31st plus one month lands on the last day of a 30-day
                    ' month.
                    TARIH_FILTE_OKU = Microsoft.VisualBasic.DateAdd(DateInterval.Month, Sabit, CDate(TARIH_FILTE_OKU))
                Case "-Ay"
                    TARIH_FILTE_OKU = Microsoft.VisualBasic.DateAdd(DateInterval.Month, Sabit * -1, CDate(TARIH_FILTE_OKU))
                Case "+Yıl"
                    TARIH_FILTE_OKU = Microsoft.VisualBasic.DateAdd(DateInterval.Year, Sabit, CDate(TARIH_FILTE_OKU))
                Case "-Yıl"
                    TARIH_FILTE_OKU = Microsoft.VisualBasic.DateAdd(DateInterval.Year, Sabit * -1, CDate(TARIH_FILTE_OKU))
                ' With no offset the base date stands, so "02 Yılın Başı" alone yields 1 January;
                ' an unknown offset returns today.
                Case ""
                    Exit Function
                Case Else
                    TARIH_FILTE_OKU = TTAR.TARIH : Exit Function
            End Select
        Else
            TARIH_FILTE_OKU = TTAR.TARIH : Exit Function
        End If
    End Function
    ''' <summary>
    ''' Maps a price-type number to its display label. Cases 0–11 are written as strings but Tur is
    ''' an Integer, so each string is converted and compared as a number. The values 28 to 35, 37
    ''' and above, and negatives all return the empty string.
    ''' </summary>
    Public Function FiyatIsmi(ByVal Tur As Integer) As String
        Select Case Tur
            Case "0" : Return "Kart Satış Fiyatı"
            Case "1" : Return "Kart Alış Fiyatı"
            Case "2" : Return "Stok Son Satış Fiyatı"
            Case "3" : Return "Stok Son Alış Fiyatı"
            Case "4" : Return "Cariye Stok Son Satış Fiyatı"
            Case "5" : Return "Cariden Stok Son Alış Fiyatı"
            Case "6" : Return "Ortalama Satış Fiyatı"
            Case "7" : Return "Ortalama Alış Fiyatı"
            Case "8" : Return "Satış Fiyatı +  % Çarpan"
            Case "9" : Return "Alış Fiyatı +  % Çarpan"
            Case "10" : Return "Son Satış Fiyatı +  % Çarpan"
            Case "11" : Return "Son Alış Fiyatı +  % Çarpan"
            Case 12 : Return "Stok Son Satış Net Fiyat"
            Case 13 : Return "Stok Son Alış Net Fiyat"
            Case 14 : Return "Cariye Stok Son Satış Net Fiyatı"
            Case 15 : Return "Cariden Stok Son Alış Net Fiyatı"
            Case 16 : Return "Özel Fiyat 1"
            Case 17 : Return "Özel Fiyat 2"
            Case 18 : Return "Özel Fiyat 3"
            Case 19 : Return "Özel Fiyat 4"
            Case 20 : Return "Özel Fiyat 5"
            Case 21 : Return "Özel Fiyat 6"
            ' From 22 to 27 the labels carry their own number as a prefix, unlike the lower ones
            ' and 36.
            Case 22 : Return "22 Ortalama Alış Birim Fiyat Kdvsiz"
            Case 23 : Return "23 Ortalama Satış Birim Fiyat Kdvsiz"
            Case 24 : Return "24 Ortalama Alış Birim Fiyat Kdvli"
            Case 25 : Return "25 Ortalama Satış Birim Fiyat Kdvli"
            Case 26 : Return "26 İnternet Peşin Fiyatı"
            Case 27 : Return "27 İnternet Vadeli Fiyatı"
            Case 36 : Return "Stok Son Alış Net Fiyat Kdv li"
            Case Else : Return ""
        End Select
    End Function
    ''' <summary>
    ''' Adjusts a price for VAT according to the price type and the stock card's S23_kdvdh flag,
    ''' using S08_sakdvor as the rate in percent. A rate of 0 leaves every price unchanged.
    ''' </summary>
    Public Function Fiyat_Vergi(ByVal Tur As Long, ByVal Fiyat As Double, ByVal St As eyaz.eyazdll4.STOK_BILGI) As Double
        Dim Br As Double = 0
        Select Case Tur
            ' For these types a "D" card has VAT taken out of the price: 118 at rate 18 gives 118
            ' / 1.18 = 100. "H" or any other flag returns the price as given.
            Case 11, 13, 14, 15, 16, 17, 18, 19, 20, 21, 33, 34, 41, 42, 43, 44, 69, 70, 71, 75, 87
                Select Case St.SKART.S23_kdvdh
                    Case "D"
                        Return Fiyat / (1 + (St.SKART.S08_sakdvor / 100))
                    Case "H"
                        Return Fiyat
                    Case Else : Return Fiyat
                End Select
            ' These types work the other way: an "H" card gets VAT added, so 100 at rate 18 gives
            ' 100 × 1.18 = 118, while "D" and other flags leave the price as it is.
            Case 10, 12, 40, 54
                Select Case St.SKART.S23_kdvdh
                    Case "D"
                        Return Fiyat
                    Case "H"
                        Return Fiyat * (1 + (St.SKART.S08_sakdvor / 100))
                    Case Else : Return Fiyat
                End Select
            ' Types 22 and 88, and every type not listed above, return the price untouched
            ' whatever the flag.
            Case 22, 88 : Return Fiyat
            Case Else : Return Fiyat
        End Select
    End Function
    ''' <summary>
    ''' Reads the file version resource of the running assembly's file, not the assembly version. It
    ''' keeps only the major, minor and build parts and drops the revision.
    ''' </summary>
    Public Function PVersiyon() As String
        Dim sMaj As Integer = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).FileMajorPart
        Dim sMin As Integer = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).FileMinorPart
        Dim sBuil As Integer = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).FileBuildPart
        Dim sProd As String = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).ProductVersion
        ' Version 1.2.3 comes out as "1.2.3".
        Return sMaj & "." & sMin & "." & sBuil
    End Function
    ''' <summary>
    ''' Returns False at once outside demo mode. In demo mode, only the "SATIS" module is checked
    ''' against the database; any other module name returns True.
    ''' </summary>
    Public Function demo(ByVal modul As String) As Boolean
        Dim Sorgu As String
        Dim dtx As New DataTable
        If demo_mod = False Then Return False
        Select Case modul
            Case "SATIS"
                Sorgu = ""
                ' The table name is KUL.tper and stkcmas joined with nothing between them.
                Sorgu = "SELECT COUNT(a_id) AS adet  FROM   " & KUL.tper & "stkcmas"
                dtx = SQL_TABLO(Sorgu)
                ' NULN reads column adet of row 0 and the comparison is strict: 21 rows gives
                ' True, while exactly 20 still gives False.
                Return NULN(dtx, 0, "adet") > 20
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Maps each input from 0 to 255 to one value from a fixed table. Input 0 returns 0, and so
    ''' does anything outside 0–255, negatives included, so a result of 0 cannot tell those two
    ''' cases apart.
    ''' </summary>
    Public Function cevrim(ByVal G As Integer) As Integer
        Select Case G
            Case 0 : Return 0
            Case 1 : Return 105
            Case 2 : Return 177
            Case 3 : Return 35
            Case 4 : Return 25
            Case 5 : Return 128
            Case 6 : Return 62
            Case 7 : Return 129
            Case 8 : Return 213
            Case 9 : Return 84
            Case 10 : Return 10
            Case 11 : Return 201
            Case 12 : Return 134
            Case 13 : Return 13
            Case 14 : Return 212
            Case 15 : Return 81
            Case 16 : Return 50
            Case 17 : Return 113
            Case 18 : Return 147
            Case 19 : Return 171
            Case 20 : Return 209
            Case 21 : Return 241
            Case 22 : Return 52
            Case 23 : Return 40
            Case 24 : Return 210
            Case 25 : Return 15
            Case 26 : Return 204
            Case 27 : Return 215
            Case 28 : Return 100
            Case 29 : Return 82
            Case 30 : Return 191
            Case 31 : Return 133
            Case 32 : Return 135
            Case 33 : Return 29
            Case 34 : Return 117
            Case 35 : Return 184
            Case 36 : Return 107
            Case 37 : Return 195
            Case 38 : Return 139
            Case 39 : Return 142
            Case 40 : Return 16
            Case 41 : Return 123
            Case 42 : Return 3
            Case 43 : Return 188
            Case 44 : Return 51
            Case 45 : Return 221
            Case 46 : Return 234
            Case 47 : Return 206
            Case 48 : Return 186
            Case 49 : Return 12
            Case 50 : Return 59
            Case 51 : Return 192
            Case 52 : Return 112
            Case 53 : Return 130
            Case 54 : Return 232
            Case 55 : Return 151
            Case 56 : Return 182
            Case 57 : Return 163
            Case 58 : Return 27
            Case 59 : Return 148
            Case 60 : Return 89
            Case 61 : Return 26
            Case 62 : Return 216
            Case 63 : Return 83
            Case 64 : Return 20
            Case 65 : Return 96
            Case 66 : Return 247
            Case 67 : Return 126
            Case 68 : Return 150
            Case 69 : Return 6
            Case 70 : Return 222
            Case 71 : Return 74
            Case 72 : Return 169
            Case 73 : Return 131
            Case 74 : Return 63
            Case 75 : Return 193
            Case 76 : Return 235
            Case 77 : Return 86
            Case 78 : Return 78
            Case 79 : Return 207
            Case 80 : Return 233
            Case 81 : Return 253
            Case 82 : Return 239
            Case 83 : Return 1
            Case 84 : Return 205
            Case 85 : Return 69
            Case 86 : Return 87
            Case 87 : Return 5
            Case 88 : Return 248
            Case 89 : Return 122
            Case 90 : Return 246
            Case 91 : Return 223
            Case 92 : Return 224
            Case 93 : Return 97
            Case 94 : Return 91
            Case 95 : Return 44
            Case 96 : Return 102
            Case 97 : Return 178
            Case 98 : Return 198
            Case 99 : Return 118
            Case 100 : Return 85
            Case 101 : Return 146
            Case 102 : Return 136
            Case 103 : Return 70
            Case 104 : Return 219
            Case 105 : Return 160
            Case 106 : Return 227
            Case 107 : Return 214
            Case 108 : Return 161
            Case 109 : Return 33
            Case 110 : Return 66
            Case 111 : Return 144
            Case 112 : Return 30
            Case 113 : Return 37
            Case 114 : Return 73
            Case 115 : Return 108
            Case 116 : Return 190
            Case 117 : Return 111
            Case 118 : Return 196
            Case 119 : Return 240
            Case 120 : Return 243
            Case 121 : Return 79
            Case 122 : Return 8
            Case 123 : Return 200
            Case 124 : Return 208
            Case 125 : Return 157
            Case 126 : Return 125
            Case 127 : Return 114
            Case 128 : Return 138
            Case 129 : Return 61
            Case 130 : Return 152
            Case 131 : Return 172
            Case 132 : Return 173
            Case 133 : Return 183
            Case 134 : Return 176
            Case 135 : Return 11
            Case 136 : Return 254
            Case 137 : Return 47
            Case 138 : Return 143
            Case 139 : Return 17
            Case 140 : Return 71
            Case 141 : Return 92
            Case 142 : Return 217
            Case 143 : Return 149
            Case 144 : Return 181
            Case 145 : Return 65
            Case 146 : Return 255
            Case 147 : Return 48
            Case 148 : Return 53
            Case 149 : Return 90
            Case 150 : Return 57
            Case 151 : Return 228
            Case 152 : Return 22
            Case 153 : Return 252
            Case 154 : Return 249
            Case 155 : Return 75
            Case 156 : Return 38
            Case 157 : Return 14
            Case 158 : Return 80
            Case 159 : Return 211
            Case 160 : Return 202
            Case 161 : Return 162
            Case 162 : Return 24
            Case 163 : Return 42
            Case 164 : Return 120
            Case 165 : Return 187
            Case 166 : Return 127
            Case 167 : Return 21
            Case 168 : Return 115
            Case 169 : Return 225
            Case 170 : Return 244
            Case 171 : Return 94
            Case 172 : Return 189
            Case 173 : Return 116
            Case 174 : Return 64
            Case 175 : Return 95
            Case 176 : Return 49
            Case 177 : Return 39
            Case 178 : Return 170
            Case 179 : Return 43
            Case 180 : Return 18
            Case 181 : Return 76
            Case 182 : Return 237
            Case 183 : Return 93
            Case 184 : Return 197
            Case 185 : Return 55
            Case 186 : Return 101
            Case 187 : Return 124
            Case 188 : Return 179
            Case 189 : Return 229
            Case 190 : Return 28
            Case 191 : Return 194
            Case 192 : Return 140
            Case 193 : Return 174
            Case 194 : Return 230
            Case 195 : Return 238
            Case 196 : Return 158
            Case 197 : Return 231
            Case 198 : Return 34
            Case 199 : Return 242
            Case 200 : Return 185
            Case 201 : Return 141
            Case 202 : Return 167
            Case 203 : Return 245
            Case 204 : Return 236
            Case 205 : Return 164
            Case 206 : Return 156
            Case 207 : Return 145
            Case 208 : Return 218
            Case 209 : Return 137
            Case 210 : Return 7
            Case 211 : Return 109
            Case 212 : Return 58
            Case 213 : Return 132
            Case 214 : Return 2
            Case 215 : Return 4
            Case 216 : Return 98
            Case 217 : Return 199
            Case 218 : Return 32
            Case 219 : Return 88
            Case 220 : Return 106
            Case 221 : Return 110
            Case 222 : Return 226
            Case 223 : Return 203
            Case 224 : Return 67
            Case 225 : Return 45
            Case 226 : Return 166
            Case 227 : Return 9
            Case 228 : Return 23
            Case 229 : Return 121
            Case 230 : Return 175
            Case 231 : Return 46
            Case 232 : Return 41
            Case 233 : Return 250
            Case 234 : Return 99
            Case 235 : Return 168
            Case 236 : Return 180
            Case 237 : Return 56
            Case 238 : Return 36
            Case 239 : Return 153
            Case 240 : Return 54
            Case 241 : Return 68
            Case 242 : Return 165
            Case 243 : Return 31
            Case 244 : Return 159
            Case 245 : Return 77
            Case 246 : Return 154
            Case 247 : Return 60
            Case 248 : Return 103
            Case 249 : Return 119
            Case 250 : Return 155
            Case 251 : Return 251
            Case 252 : Return 72
            Case 253 : Return 19
            Case 254 : Return 220
            Case 255 : Return 104
            Case Else : Return 0
        End Select
    End Function
    ''' <summary>
    ''' Builds one text of system and hardware details, one item per line: system folder, machine
    ''' name, drive list, five values from the first processor's registry key, four BIOS and video
    ''' BIOS values from the System key, then the OS version. Each read sits in its own Try with an
    ''' empty Catch, so a failing item is left out and later lines move up by one.
    ''' </summary>
    Public Function Reg_Oku() As String
        Dim sSTR As String = ""
        Dim reg As RegistryKey
        Try
            sSTR = Environment.SystemDirectory.ToString() '1
        Catch ex As Exception
        End Try
        Try
            sSTR = sSTR & vbNewLine & Environment.MachineName.ToString() ' 2
        Catch ex As Exception
        End Try
        Try
            ' All drive roots go onto a single line, separated by commas.
            Dim roots As String() = Environment.GetLogicalDrives()
            sSTR = sSTR & vbNewLine & String.Join(", ", roots) '3
        Catch ex As Exception
        End Try
        reg = Registry.LocalMachine
        Try
            ' If this key cannot be opened, reg becomes Nothing. Each of the five reads below then
            ' throws and is swallowed, so those five lines are missing.
            reg = reg.OpenSubKey("HARDWARE\\DESCRIPTION\\System\\CentralProcessor\\0")
            ' A value that is absent comes back as Nothing, which & joins as empty text, so the
            ' line is still added but left blank.
            sSTR = sSTR & vbNewLine & reg.GetValue("ProcessorNameString") '4
        Catch ex As Exception
        End Try
        Try
            sSTR = sSTR & vbNewLine & reg.GetValue("~MHz") '5
        Catch ex As Exception
        End Try
        Try
            sSTR = sSTR & vbNewLine & reg.GetValue("Identifier") '6
        Catch ex As Exception
        End Try
        Try
            sSTR = sSTR & vbNewLine & reg.GetValue("Update Status") '7
        Catch ex As Exception
        End Try
        Try
            sSTR = sSTR & vbNewLine & reg.GetValue("VendorIdentifier") '8
        Catch ex As Exception
        End Try
        ' The null-conditional close covers the case where opening the processor key gave Nothing.
        reg?.Close()
        reg = Registry.LocalMachine
        ' This open sits outside any Try, so an exception from OpenSubKey itself leaves the
        ' function. A Nothing result is instead absorbed by the Catch blocks below, dropping those
        ' four lines.
        reg = reg.OpenSubKey("HARDWARE\\DESCRIPTION\\System")
        Try
            sSTR = sSTR & vbNewLine & reg.GetValue("SystemBiosDate") '9
        Catch ex As Exception
        End Try
        Try
            sSTR = sSTR & vbNewLine & String.Join(", ", {reg.GetValue("SystemBiosVersion")}) '10
        Catch ex As Exception
        End Try
        Try
            sSTR = sSTR & vbNewLine & reg.GetValue("VideoBiosDate") '11
        Catch ex As Exception
        End Try
        Try
            sSTR = sSTR & vbNewLine & String.Join(", ", {reg.GetValue("VideoBiosVersion")}) '12
        Catch ex As Exception
        End Try
        reg?.Close()
        Try
            sSTR = sSTR & vbNewLine & Environment.OSVersion.ToString() '13
        Catch ex As Exception

        End Try
        ' Every single quote is doubled last, the same escaping TARIH_FILTE_OKU applies to the
        ' form name, so the whole text can sit inside one quoted SQL literal.
        sSTR = sSTR.Replace("'", "''") '14
        Return sSTR
    End Function
End Module
