Imports eyaz.eyazdll4
Partial Module Genel

    ''' <summary>
    ''' Returns True only when the signed-in user's delete permission in KUL.PRM_Silme is exactly
    ''' "Evet". Any other value, including an empty one, shows a warning through SORU and returns
    ''' False. Callers can use the result to stop a delete before any data is touched.
    ''' </summary>
    Public Function Kayit_Silebilirmi(ByRef F As Form) As Boolean
        Kayit_Silebilirmi = False
        ' The check is an exact string comparison against "Evet", so a permission stored with
        ' different wording or extra spaces counts as no permission.
        If KUL.PRM_Silme <> "Evet" Then
            SORU("Uyarı", "Kayıt silme hakkınız yok.", "T")
            ' The False assignment repeats the default set two lines above, so both paths leave a
            ' defined result.
            Kayit_Silebilirmi = False
        Else
            Kayit_Silebilirmi = True
        End If
    End Function
    ''' <summary>
    ''' Works like Kayit_Silebilirmi but reads KUL.PRM_BelgeIptal, the permission to cancel an
    ''' approval. It returns True only for the exact value "Evet". Otherwise it warns through SORU
    ''' and returns False.
    ''' </summary>
    Public Function Onay_Silebilirmi(ByRef F As Form) As Boolean
        Onay_Silebilirmi = False
        ' Any value other than "Evet" is treated as a denial, including an empty permission.
        If KUL.PRM_BelgeIptal <> "Evet" Then
            SORU("Uyarı", "Onay iptal hakkınız yok.", "T")
            Onay_Silebilirmi = False
        Else
            Onay_Silebilirmi = True
        End If
    End Function

    ''' <summary>
    ''' Returns the a_spsatis rate stored in tbl_dovkur for currency ID on the given date. If that
    ''' yields 0, it takes the rate from the latest row dated strictly before that date. The result
    ''' is 0 only when both lookups yield 0.
    ''' </summary>
    Public Function doviz_kuru(ByVal ID As Long, ByVal TARIH As String) As Double
        Dim T As New DataTable
        Dim SQL As String
        doviz_kuru = 0
        ' An empty date falls back to TTAR.TARIH, so callers can pass "" to ask for the rate on
        ' the program's current working date.
        If TARIH = "" Then TARIH = TTAR.TARIH
        SQL = ""

        SQL = "SELECT a_tarih, a_did, a_mbalis, a_mbsatis, a_spalis, a_spsatis, a_x1alis, a_x1satis, a_x2alis, a_x2satis"
        SQL += " FROM tbl_dovkur "
        ' The date is converted with TTAR.TR2UK before it is placed in the quoted literal. The
        ' numeric ID is concatenated directly, so the match is on exact date and currency.
        SQL += " WHERE (a_tarih = '" & TTAR.TR2UK(TARIH) & "') AND (a_did = " & ID & ")"

        ' Only row 0 of this result is read. If several rows shared the same date and currency,
        ' the first one returned would be used.
        T = SQL_TABLO(SQL)

        ' NULD reads column a_spsatis of row 0. A result of 0 is taken to mean there is no usable
        ' rate for the exact date, and that triggers the fallback below.
        doviz_kuru = NULD(T, 0, "a_spsatis")

        ' The fallback also runs when a row exists for the date but its stored rate is 0, not only
        ' when the row is missing.
        If doviz_kuru = 0 Then
            SQL = ""
            ' TOP 1 combined with a_tarih < date and ORDER BY a_tarih DESC picks the nearest
            ' earlier day. Example: with rates on the 10th and the 12th, a request for the 11th
            ' misses the first query and returns the 10th's rate. A request for the 9th finds
            ' nothing in either query.
            SQL = "SELECT TOP 1 a_tarih, a_did, a_mbalis, a_mbsatis, a_spalis, a_spsatis, a_x1alis, a_x1satis, a_x2alis, a_x2satis"
            SQL += " FROM tbl_dovkur"
            SQL += " WHERE (a_tarih < '" & TTAR.TR2UK(TARIH) & "') AND (a_did = " & ID & ")"
            SQL += " ORDER BY a_tarih DESC"

            T = SQL_TABLO(SQL)
            ' If no earlier row exists either, the result is whatever NULD gives for an empty
            ' table.
            doviz_kuru = NULD(T, 0, "a_spsatis")
        End If

    End Function
    ''' <summary>
    ''' Linear search over DT that returns the index of the first row whose column Alan, read
    ''' through NULA and trimmed, equals the trimmed Deger. It returns -1 when no row matches,
    ''' including when DT has no rows. MUTFAK_BUL uses it as a membership test on kitchen ids.
    ''' </summary>
    Public Function Arama_Yap(ByRef DT As DataTable, ByVal Alan As String, ByVal Deger As String) As Integer
        Dim I As Integer = 0

        ' This assignment is never the value returned, because every path ends in an explicit
        ' Return.
        Arama_Yap = 0
        For I = 0 To DT.Rows.Count - 1
            ' Both sides are trimmed and compared as text, so " 5 " matches "5". A value written
            ' differently, such as "05" compared with "5", does not match. The first match wins,
            ' so duplicate values report the lowest index.
            If Trim(NULA(DT, I, Alan)) = Trim(Deger) Then Return I

        Next
        ' -1 is the not-found signal. Callers compare against -1 rather than testing for zero,
        ' because 0 is a valid row index.
        Return -1
    End Function

    ''' <summary>
    ''' Picks the kitchen id that an order line for stock STK should be sent to. It first collects
    ''' the kitchens linked to the stock in men_urunmutfak. Zero candidates give 0 and one candidate
    ''' is returned directly. With several candidates, the table's location kitchen a_gec_mut wins
    ''' if it is set. Otherwise it prefers a candidate with no pending or in-kitchen work, and falls
    ''' back to the candidate with the smallest summed preparation load.
    ''' </summary>
    Public Function MUTFAK_BUL(ByVal STK As Long, ByVal Sube As Long, ByVal Masa_Id As Long) As Integer
        'özel bir mutfak belirlendi ise önce onun daha sonra genel olanı gerekirse herhangi birini buluyoruz
        Dim SQL As String = ""
        Dim I As Integer = 0
        Dim DT As New DataTable
        Dim DT_PRM As New DataTable
        Dim DTME As New DataTable
        Dim DF As New DataTable

        Dim FLTR As String = ""

        '-- mutfak dağıtma menüsü kullanılıyor mu diye bakıyoruz
        SQL = ""
        ' Only row 0's a_panfilt is used later. It decides whether candidate kitchens are limited
        ' to the selling branch.
        SQL = "SELECT a_id, a_menusirala, a_veri1, a_panfilt"
        SQL += " FROM " & KUL.tfrm & "men_tanim"
        ' Table names are built by prefixing KUL.tfrm, so every query in this method reads the
        ' current company's set of tables.
        DT_PRM = SQL_TABLO(SQL, "DF", False, False, False)

        '-- bütün stoklar için mutfak kontrolü lazım satış yapılan şubeye it potansiyel olarak bulabiliyor mu diye
        SQL = "Select UMUT.a_mid"
        ' The inner join to men_mutfak drops links that point to kitchens no longer defined. It
        ' also gives access to the kitchen's branch column a_sube.
        SQL += " FROM " & KUL.tfrm & "men_urunmutfak AS UMUT INNER JOIN"
        SQL += " " & KUL.tfrm & "men_mutfak AS MUT ON UMUT.a_mid = MUT.a_id"
        SQL += " WHERE (UMUT.a_sid = " & STK & ") "

        ' When a_panfilt is anything other than 1, including when the menu table is empty,
        ' candidates are restricted to kitchens of branch Sube. When it is 1, kitchens from any
        ' branch qualify.
        If NULN(DT_PRM, 0, "a_panfilt") <> 1 Then
            '-- mutfak dağıtma seçili değil
            '-- satış yapılan mağaza için kontrol yapmamız laızm o nedenle
            SQL += " AND (MUT.a_sube = " & Sube & ") "
        End If
        ' GROUP BY collapses duplicate links, so each candidate kitchen id appears once in DT.
        SQL += " GROUP BY UMUT.a_mid"

        ' DT now holds the distinct candidate kitchen ids in a_mid. Its row count selects which
        ' branch below runs.
        DT = SQL_TABLO(SQL, "T", False, False, False)

        ' A stock with no linked kitchen, or none in the selling branch when the branch filter
        ' applies, returns 0 as the no-kitchen result.
        If DT.Rows.Count = 0 Then
            MUTFAK_BUL = 0
        ElseIf DT.Rows.Count = 1 Then
            ' With exactly one candidate there is nothing to choose, so its id is returned without
            ' looking at the table or at kitchen load.
            MUTFAK_BUL = CInt(NULA(DT, 0, "a_mid"))
        ElseIf DT.Rows.Count > 1 Then
            '-- birden fazla mutfak ilgili urun için seçilmiş birisindedirlmişki
            '-- varsayılan masa yer id sine göre mutfaklara bakıyoruz

            '---önce masadaki yer bakıyoruz veritabanında
            '-- önce üstü çizili menüleri sıralarken yer bakmak isteneyecek

            '-- bu kısıma bakılmasına sttandart satış menüsü ile de ulaşılıyor
            SQL = ""
            ' Looks up the table Masa_Id, joins it to its location, and reads that location's
            ' a_gec_mut kitchen.
            SQL = "SELECT     masa.a_id, masa.a_yerid, masayer.a_gec_mut"
            SQL += " FROM "
            SQL += " " & KUL.tfrm & "men_masa AS masa INNER JOIN"
            SQL += " " & KUL.tfrm & "men_masayer AS masayer ON masa.a_yerid = masayer.a_id"
            SQL += " WHERE(Masa.a_id = " & Masa_Id & ")"

            ' If the table id does not exist, DTME is empty and the load-balancing path below is
            ' taken.
            DTME = SQL_TABLO(SQL, "T", False, False, False)
            ' A nonzero location kitchen is returned as is. It is not checked against the
            ' candidate list in DT.
            If NULN(DTME, 0, "a_gec_mut") <> 0 Then
                '-- o mutfak yapılan işlimelerde ilişkin herhangi bir stok doğru mutfaktalmı geçerli bir mutfakta mı diye bakılır idi
                MUTFAK_BUL = CInt(NULN(DTME, 0, "a_gec_mut"))
            Else
                'burası biraz karışık ne kadar az sonraki işimiz var biliyorsaak sipariş girdiği stoğu mutfağa göndermek cok düşünürsem
                'farklı ürünler aynı mutfaka gitebilir her birini tek tek kontrol edip birader sende iş yoksa sana gönderiyim diyeceğim.

                FLTR = ""
                ' Builds one " OR (A.a_mutfakid = id)" fragment per candidate. Example: candidates
                ' 3 and 7 give " OR (A.a_mutfakid = 3) OR (A.a_mutfakid = 7)".
                For I = 0 To DT.Rows.Count - 1
                    FLTR += " OR (A.a_mutfakid = " & NULN(DT, I, "a_mid") & ")"
                Next
                ' For each kitchen, sums a_xursur times a_mik over order lines joined to their
                ' stock. This gives a total pending preparation load per kitchen.
                SQL = "SELECT A.a_mutfakid, SUM(S.a_xursur * A.a_mik) AS TOP_SURE"
                SQL += " FROM "
                SQL += " " & KUL.tfrm & "men_adisyon AS A "
                SQL += " INNER JOIN " & KUL.tfrm & "stok AS S ON A.a_sid = S.a_id"
                ' Only lines whose a_durum is XL_Bekleyen or XL_Mutfakta count, so finished or
                ' other lines do not add to a kitchen's load.
                SQL += " WHERE (A.a_durum = '" & XL_Bekleyen & "') OR (A.a_durum = '" & XL_Mutfakta & "')"
                SQL += " GROUP BY A.a_mutfakid"
                ' The fixed "(A.a_mutfakid = -1)" gives the appended OR fragments something to
                ' attach to. With the example above, HAVING becomes (A.a_mutfakid = -1) OR
                ' (A.a_mutfakid = 3) OR (A.a_mutfakid = 7). A group with id -1, if present, also
                ' passes.
                SQL += " HAVING (A.a_mutfakid = -1) " & FLTR
                ' Ascending order puts the least-loaded kitchen in row 0 of DF.
                SQL += " ORDER BY SUM(S.a_xursur * A.a_mik)"

                ' DF lists only kitchens that currently have pending or in-kitchen work. A
                ' candidate missing from DF has no such work.
                DF = SQL_TABLO(SQL, "T", False, False, False)

                ' When no candidate has any pending work, the first candidate from DT is chosen.
                If DF.Rows.Count = 0 Then
                    MUTFAK_BUL = CInt(NULA(DT, 0, "a_mid"))
                Else
                    ' Starts from the least-loaded busy kitchen. The loop below replaces it if
                    ' some candidate has no work at all.
                    MUTFAK_BUL = CInt(NULA(DF, 0, "a_mutfakid"))
                    ' Scans candidates in DT order and stops at the first one absent from DF.
                    ' Example: candidates 3, 5 and 7, with DF holding 5 (load 4) then 3 (load 9).
                    ' The start value is 5; 3 and 5 are found in DF, 7 is not, so 7 is returned.
                    For I = 0 To DT.Rows.Count - 1
                        ' Arama_Yap compares trimmed text, so the numeric a_mutfakid and a_mid
                        ' values are matched by their string form.
                        If Arama_Yap(DF, "a_mutfakid", NULA(DT, I, "a_mid")) = -1 Then
                            MUTFAK_BUL = CInt(NULA(DT, I, "a_mid"))
                            Exit For
                        End If
                    Next
                End If
            End If

        End If

    End Function

    ''' <summary>
    ''' Lookup table implemented as one Select Case. Each listed input value between 0 and 255 maps
    ''' to a fixed output. There is no Case Else, so any value not listed, such as a negative number
    ''' or anything above 255, leaves the function at its Integer default of 0. cevrim holds the
    ''' mappings in the opposite direction, so changing an entry here without changing the matching
    ''' entry there breaks the pairing.
    ''' </summary>
    Public Function duzelt(ByVal G As Integer) As Integer

        ' Case order does not matter, because each Case is a single distinct constant. Changing
        ' one output value alters the result for only that input.
        Select Case G
            Case 0
                duzelt = 0
            Case 105
                duzelt = 1
            Case 10
                duzelt = 10
            Case 13
                duzelt = 13
            Case 123
                duzelt = 41
            Case 81
                duzelt = 15
            Case 201
                duzelt = 11
            Case 134
                duzelt = 12
            Case 212
                duzelt = 14
            Case 50
                duzelt = 16
            Case 113
                duzelt = 17
            Case 147
                duzelt = 18
            Case 171
                duzelt = 19
            Case 177
                duzelt = 2
            Case 209
                duzelt = 20
            Case 241
                duzelt = 21
            Case 52
                duzelt = 22
            Case 40
                duzelt = 23
            Case 210
                duzelt = 24
            Case 15
                duzelt = 25
            Case 204
                duzelt = 26
            Case 215
                duzelt = 27
            Case 100
                duzelt = 28
            Case 82
                duzelt = 29
            Case 35
                duzelt = 3
            Case 191
                duzelt = 30
            Case 133
                duzelt = 31
            Case 135
                duzelt = 32
            Case 29
                duzelt = 33
            Case 117
                duzelt = 34
            Case 184
                duzelt = 35
            Case 107
                duzelt = 36
            Case 195
                duzelt = 37
            Case 139
                duzelt = 38
            Case 142
                duzelt = 39
            Case 25
                duzelt = 4
            Case 16
                duzelt = 40
            Case 3
                duzelt = 42
            Case 188
                duzelt = 43
            Case 51
                duzelt = 44
            Case 221
                duzelt = 45
            Case 234
                duzelt = 46
            Case 206
                duzelt = 47
            Case 186
                duzelt = 48
            Case 12
                duzelt = 49
            Case 128
                duzelt = 5
            Case 59
                duzelt = 50
            Case 192
                duzelt = 51
            Case 112
                duzelt = 52
            Case 130
                duzelt = 53
            Case 232
                duzelt = 54
            Case 151
                duzelt = 55
            Case 182
                duzelt = 56
            Case 163
                duzelt = 57
            Case 27
                duzelt = 58
            Case 148
                duzelt = 59
            Case 62
                duzelt = 6
            Case 89
                duzelt = 60
            Case 26
                duzelt = 61
            Case 216
                duzelt = 62
            Case 83
                duzelt = 63
            Case 20
                duzelt = 64
            Case 96
                duzelt = 65
            Case 247
                duzelt = 66
            Case 126
                duzelt = 67
            Case 150
                duzelt = 68
            Case 6
                duzelt = 69
            Case 129
                duzelt = 7
            Case 222
                duzelt = 70
            Case 74
                duzelt = 71
            Case 169
                duzelt = 72
            Case 131
                duzelt = 73
            Case 63
                duzelt = 74
            Case 193
                duzelt = 75
            Case 235
                duzelt = 76
            Case 86
                duzelt = 77
            Case 78
                duzelt = 78
            Case 207
                duzelt = 79
            Case 213
                duzelt = 8
            Case 233
                duzelt = 80
            Case 253
                duzelt = 81
            Case 239
                duzelt = 82
            Case 1
                duzelt = 83
            Case 205
                duzelt = 84
            Case 69
                duzelt = 85
            Case 87
                duzelt = 86
            Case 5
                duzelt = 87
            Case 248
                duzelt = 88
            Case 122
                duzelt = 89
            Case 84
                duzelt = 9
            Case 246
                duzelt = 90
            Case 223
                duzelt = 91
            Case 224
                duzelt = 92
            Case 97
                duzelt = 93
            Case 91
                duzelt = 94
            Case 44
                duzelt = 95
            Case 102
                duzelt = 96
            Case 178
                duzelt = 97
            Case 198
                duzelt = 98
            Case 118
                duzelt = 99
            Case 85
                duzelt = 100
            Case 146
                duzelt = 101
            Case 136
                duzelt = 102
            Case 70
                duzelt = 103
            Case 219
                duzelt = 104
            Case 160
                duzelt = 105
            Case 227
                duzelt = 106
            Case 214
                duzelt = 107
            Case 161
                duzelt = 108
            Case 33
                duzelt = 109
            Case 66
                duzelt = 110
            Case 144
                duzelt = 111
            Case 30
                duzelt = 112
            Case 37
                duzelt = 113
            Case 73
                duzelt = 114
            Case 108
                duzelt = 115
            Case 190
                duzelt = 116
            Case 111
                duzelt = 117
            Case 196
                duzelt = 118
            Case 240
                duzelt = 119
            Case 243
                duzelt = 120
            Case 79
                duzelt = 121
            Case 8
                duzelt = 122
            Case 200
                duzelt = 123
            Case 208
                duzelt = 124
            Case 157
                duzelt = 125
            Case 125
                duzelt = 126
            Case 114
                duzelt = 127
            Case 138
                duzelt = 128
            Case 61
                duzelt = 129
            Case 152
                duzelt = 130
            Case 172
                duzelt = 131
            Case 173
                duzelt = 132
            Case 183
                duzelt = 133
            Case 176
                duzelt = 134
            Case 11
                duzelt = 135
            Case 254
                duzelt = 136
            Case 47
                duzelt = 137
            Case 143
                duzelt = 138
            Case 17
                duzelt = 139
            Case 71
                duzelt = 140
            Case 92
                duzelt = 141
            Case 217
                duzelt = 142
            Case 149
                duzelt = 143
            Case 181
                duzelt = 144
            Case 65
                duzelt = 145
            Case 255
                duzelt = 146
            Case 48
                duzelt = 147
            Case 53
                duzelt = 148
            Case 90
                duzelt = 149
            Case 57
                duzelt = 150
            Case 228
                duzelt = 151
            Case 22
                duzelt = 152
            Case 252
                duzelt = 153
            Case 249
                duzelt = 154
            Case 75
                duzelt = 155
            Case 38
                duzelt = 156
            Case 14
                duzelt = 157
            Case 80
                duzelt = 158
            Case 211
                duzelt = 159
            Case 202
                duzelt = 160
            Case 162
                duzelt = 161
            Case 24
                duzelt = 162
            Case 42
                duzelt = 163
            Case 120
                duzelt = 164
            Case 187
                duzelt = 165
            Case 127
                duzelt = 166
            Case 21
                duzelt = 167
            Case 115
                duzelt = 168
            Case 225
                duzelt = 169
            Case 244
                duzelt = 170
            Case 94
                duzelt = 171
            Case 189
                duzelt = 172
            Case 116
                duzelt = 173
            Case 64
                duzelt = 174
            Case 95
                duzelt = 175
            Case 49
                duzelt = 176
            Case 39
                duzelt = 177
            Case 170
                duzelt = 178
            Case 43
                duzelt = 179
            Case 18
                duzelt = 180
            Case 76
                duzelt = 181
            Case 237
                duzelt = 182
            Case 93
                duzelt = 183
            Case 197
                duzelt = 184
            Case 55
                duzelt = 185
            Case 101
                duzelt = 186
            Case 124
                duzelt = 187
            Case 179
                duzelt = 188
            Case 229
                duzelt = 189
            Case 28
                duzelt = 190
            Case 194
                duzelt = 191
            Case 140
                duzelt = 192
            Case 174
                duzelt = 193
            Case 230
                duzelt = 194
            Case 238
                duzelt = 195
            Case 158
                duzelt = 196
            Case 231
                duzelt = 197
            Case 34
                duzelt = 198
            Case 242
                duzelt = 199
            Case 185
                duzelt = 200
            Case 141
                duzelt = 201
            Case 167
                duzelt = 202
            Case 245
                duzelt = 203
            Case 236
                duzelt = 204
            Case 164
                duzelt = 205
            Case 156
                duzelt = 206
            Case 145
                duzelt = 207
            Case 218
                duzelt = 208
            Case 137
                duzelt = 209
            Case 7
                duzelt = 210
            Case 109
                duzelt = 211
            Case 58
                duzelt = 212
            Case 132
                duzelt = 213
            Case 2
                duzelt = 214
            Case 4
                duzelt = 215
            Case 98
                duzelt = 216
            Case 199
                duzelt = 217
            Case 32
                duzelt = 218
            Case 88
                duzelt = 219
            Case 106
                duzelt = 220
            Case 110
                duzelt = 221
            Case 226
                duzelt = 222
            Case 203
                duzelt = 223
            Case 67
                duzelt = 224
            Case 45
                duzelt = 225
            Case 166
                duzelt = 226
            Case 9
                duzelt = 227
            Case 23
                duzelt = 228
            Case 121
                duzelt = 229
            Case 175
                duzelt = 230
            Case 46
                duzelt = 231
            Case 41
                duzelt = 232
            Case 250
                duzelt = 233
            Case 99
                duzelt = 234
            Case 168
                duzelt = 235
            Case 180
                duzelt = 236
            Case 56
                duzelt = 237
            Case 36
                duzelt = 238
            Case 153
                duzelt = 239
            Case 54
                duzelt = 240
            Case 68
                duzelt = 241
            Case 165
                duzelt = 242
            Case 31
                duzelt = 243
            Case 159
                duzelt = 244
            Case 77
                duzelt = 245
            Case 154
                duzelt = 246
            Case 60
                duzelt = 247
            Case 103
                duzelt = 248
            Case 119
                duzelt = 249
            Case 155
                duzelt = 250
            Case 251
                duzelt = 251
            Case 72
                duzelt = 252
            Case 19
                duzelt = 253
            Case 220
                duzelt = 254
            Case 104
                duzelt = 255
        End Select

    End Function
    ''' <summary>
    ''' Lookup table implemented as one Select Case that maps input values between 0 and 255 to
    ''' fixed outputs. It holds the opposite direction of duzelt's mappings. With no Case Else, an
    ''' input that is not listed returns the Integer default 0. The same default appears for a
    ''' listed input whose output is 0.
    ''' </summary>
    Public Function cevrim(ByVal G As Integer) As Integer

        ' Each Case is a single constant, so the order of the Case entries does not affect the
        ' result. Entries must be edited together with their counterparts in duzelt.
        Select Case G
            Case 0
                cevrim = 0
            Case 1
                cevrim = 105
            Case 10
                cevrim = 10
            Case 13
                cevrim = 13
            Case 41
                cevrim = 123
            Case 15
                cevrim = 81
            Case 11
                cevrim = 201
            Case 12
                cevrim = 134
            Case 14
                cevrim = 212
            Case 16
                cevrim = 50
            Case 17
                cevrim = 113
            Case 18
                cevrim = 147
            Case 19
                cevrim = 171
            Case 2
                cevrim = 177
            Case 20
                cevrim = 209
            Case 21
                cevrim = 241
            Case 22
                cevrim = 52
            Case 23
                cevrim = 40
            Case 24
                cevrim = 210
            Case 25
                cevrim = 15
            Case 26
                cevrim = 204
            Case 27
                cevrim = 215
            Case 28
                cevrim = 100
            Case 29
                cevrim = 82
            Case 3
                cevrim = 35
            Case 30
                cevrim = 191
            Case 31
                cevrim = 133
            Case 32
                cevrim = 135
            Case 33
                cevrim = 29
            Case 34
                cevrim = 117
            Case 35
                cevrim = 184
            Case 36
                cevrim = 107
            Case 37
                cevrim = 195
            Case 38
                cevrim = 139
            Case 39
                cevrim = 142
            Case 4
                cevrim = 25
            Case 40
                cevrim = 16
            Case 42
                cevrim = 3
            Case 43
                cevrim = 188
            Case 44
                cevrim = 51
            Case 45
                cevrim = 221
            Case 46
                cevrim = 234
            Case 47
                cevrim = 206
            Case 48
                cevrim = 186
            Case 49
                cevrim = 12
            Case 5
                cevrim = 128
            Case 50
                cevrim = 59
            Case 51
                cevrim = 192
            Case 52
                cevrim = 112
            Case 53
                cevrim = 130
            Case 54
                cevrim = 232
            Case 55
                cevrim = 151
            Case 56
                cevrim = 182
            Case 57
                cevrim = 163
            Case 58
                cevrim = 27
            Case 59
                cevrim = 148
            Case 6
                cevrim = 62
            Case 60
                cevrim = 89
            Case 61
                cevrim = 26
            Case 62
                cevrim = 216
            Case 63
                cevrim = 83
            Case 64
                cevrim = 20
            Case 65
                cevrim = 96
            Case 66
                cevrim = 247
            Case 67
                cevrim = 126
            Case 68
                cevrim = 150
            Case 69
                cevrim = 6
            Case 7
                cevrim = 129
            Case 70
                cevrim = 222
            Case 71
                cevrim = 74
            Case 72
                cevrim = 169
            Case 73
                cevrim = 131
            Case 74
                cevrim = 63
            Case 75
                cevrim = 193
            Case 76
                cevrim = 235
            Case 77
                cevrim = 86
            Case 78
                cevrim = 78
            Case 79
                cevrim = 207
            Case 8
                cevrim = 213
            Case 80
                cevrim = 233
            Case 81
                cevrim = 253
            Case 82
                cevrim = 239
            Case 83
                cevrim = 1
            Case 84
                cevrim = 205
            Case 85
                cevrim = 69
            Case 86
                cevrim = 87
            Case 87
                cevrim = 5
            Case 88
                cevrim = 248
            Case 89
                cevrim = 122
            Case 9
                cevrim = 84
            Case 90
                cevrim = 246
            Case 91
                cevrim = 223
            Case 92
                cevrim = 224
            Case 93
                cevrim = 97
            Case 94
                cevrim = 91
            Case 95
                cevrim = 44
            Case 96
                cevrim = 102
            Case 97
                cevrim = 178
            Case 98
                cevrim = 198
            Case 99
                cevrim = 118
            Case 100
                cevrim = 85
            Case 101
                cevrim = 146
            Case 102
                cevrim = 136
            Case 103
                cevrim = 70
            Case 104
                cevrim = 219
            Case 105
                cevrim = 160
            Case 106
                cevrim = 227
            Case 107
                cevrim = 214
            Case 108
                cevrim = 161
            Case 109
                cevrim = 33
            Case 110
                cevrim = 66
            Case 111
                cevrim = 144
            Case 112
                cevrim = 30
            Case 113
                cevrim = 37
            Case 114
                cevrim = 73
            Case 115
                cevrim = 108
            Case 116
                cevrim = 190
            Case 117
                cevrim = 111
            Case 118
                cevrim = 196
            Case 119
                cevrim = 240
            Case 120
                cevrim = 243
            Case 121
                cevrim = 79
            Case 122
                cevrim = 8
            Case 123
                cevrim = 200
            Case 124
                cevrim = 208
            Case 125
                cevrim = 157
            Case 126
                cevrim = 125
            Case 127
                cevrim = 114
            Case 128
                cevrim = 138
            Case 129
                cevrim = 61
            Case 130
                cevrim = 152
            Case 131
                cevrim = 172
            Case 132
                cevrim = 173
            Case 133
                cevrim = 183
            Case 134
                cevrim = 176
            Case 135
                cevrim = 11
            Case 136
                cevrim = 254
            Case 137
                cevrim = 47
            Case 138
                cevrim = 143
            Case 139
                cevrim = 17
            Case 140
                cevrim = 71
            Case 141
                cevrim = 92
            Case 142
                cevrim = 217
            Case 143
                cevrim = 149
            Case 144
                cevrim = 181
            Case 145
                cevrim = 65
            Case 146
                cevrim = 255
            Case 147
                cevrim = 48
            Case 148
                cevrim = 53
            Case 149
                cevrim = 90
            Case 150
                cevrim = 57
            Case 151
                cevrim = 228
            Case 152
                cevrim = 22
            Case 153
                cevrim = 252
            Case 154
                cevrim = 249
            Case 155
                cevrim = 75
            Case 156
                cevrim = 38
            Case 157
                cevrim = 14
            Case 158
                cevrim = 80
            Case 159
                cevrim = 211
            Case 160
                cevrim = 202
            Case 161
                cevrim = 162
            Case 162
                cevrim = 24
            Case 163
                cevrim = 42
            Case 164
                cevrim = 120
            Case 165
                cevrim = 187
            Case 166
                cevrim = 127
            Case 167
                cevrim = 21
            Case 168
                cevrim = 115
            Case 169
                cevrim = 225
            Case 170
                cevrim = 244
            Case 171
                cevrim = 94
            Case 172
                cevrim = 189
            Case 173
                cevrim = 116
            Case 174
                cevrim = 64
            Case 175
                cevrim = 95
            Case 176
                cevrim = 49
            Case 177
                cevrim = 39
            Case 178
                cevrim = 170
            Case 179
                cevrim = 43
            Case 180
                cevrim = 18
            Case 181
                cevrim = 76
            Case 182
                cevrim = 237
            Case 183
                cevrim = 93
            Case 184
                cevrim = 197
            Case 185
                cevrim = 55
            Case 186
                cevrim = 101
            Case 187
                cevrim = 124
            Case 188
                cevrim = 179
            Case 189
                cevrim = 229
            Case 190
                cevrim = 28
            Case 191
                cevrim = 194
            Case 192
                cevrim = 140
            Case 193
                cevrim = 174
            Case 194
                cevrim = 230
            Case 195
                cevrim = 238
            Case 196
                cevrim = 158
            Case 197
                cevrim = 231
            Case 198
                cevrim = 34
            Case 199
                cevrim = 242
            Case 200
                cevrim = 185
            Case 201
                cevrim = 141
            Case 202
                cevrim = 167
            Case 203
                cevrim = 245
            Case 204
                cevrim = 236
            Case 205
                cevrim = 164
            Case 206
                cevrim = 156
            Case 207
                cevrim = 145
            Case 208
                cevrim = 218
            Case 209
                cevrim = 137
            Case 210
                cevrim = 7
            Case 211
                cevrim = 109
            Case 212
                cevrim = 58
            Case 213
                cevrim = 132
            Case 214
                cevrim = 2
            Case 215
                cevrim = 4
            Case 216
                cevrim = 98
            Case 217
                cevrim = 199
            Case 218
                cevrim = 32
            Case 219
                cevrim = 88
            Case 220
                cevrim = 106
            Case 221
                cevrim = 110
            Case 222
                cevrim = 226
            Case 223
                cevrim = 203
            Case 224
                cevrim = 67
            Case 225
                cevrim = 45
            Case 226
                cevrim = 166
            Case 227
                cevrim = 9
            Case 228
                cevrim = 23
            Case 229
                cevrim = 121
            Case 230
                cevrim = 175
            Case 231
                cevrim = 46
            Case 232
                cevrim = 41
            Case 233
                cevrim = 250
            Case 234
                cevrim = 99
            Case 235
                cevrim = 168
            Case 236
                cevrim = 180
            Case 237
                cevrim = 56
            Case 238
                cevrim = 36
            Case 239
                cevrim = 153
            Case 240
                cevrim = 54
            Case 241
                cevrim = 68
            Case 242
                cevrim = 165
            Case 243
                cevrim = 31
            Case 244
                cevrim = 159
            Case 245
                cevrim = 77
            Case 246
                cevrim = 154
            Case 247
                cevrim = 60
            Case 248
                cevrim = 103
            Case 249
                cevrim = 119
            Case 250
                cevrim = 155
            Case 251
                cevrim = 251
            Case 252
                cevrim = 72
            Case 253
                cevrim = 19
            Case 254
                cevrim = 220
            Case 255
                cevrim = 104
        End Select

    End Function

    ''' <summary>
    ''' Returns the folder of the running executable, including its trailing backslash, by cutting
    ''' Application.ExecutablePath after its last backslash. DLL_Download uses it as the base folder
    ''' for every file it deletes, downloads, renames and extracts.
    ''' </summary>
    Public Function X_EXE_Yolu() As String
        Dim T As String = ""
        Dim I As Integer = 0
        Dim uz As Integer = 0
        X_EXE_Yolu = ""
        T = Application.ExecutablePath
        ' The loop walks from the last character backwards, so the first backslash it meets is the
        ' last one in the path.
        uz = Len(T)
        For I = uz To 1 Step -1

            Dim C As String = Mid(T, I, 1)

            If C = "\" Then
                Exit For
            End If

        Next
        T = Mid(T, 1, I)
        X_EXE_Yolu = T

    End Function

    ''' <summary>
    ''' Replaces eyazdll4.dll in the executable's folder. It removes leftovers from an earlier run,
    ''' downloads a new archive, moves the current DLL aside to eyazdll4.tmp, and starts an external
    ''' extractor to unpack the archive into that folder. The user is then asked to restart the
    ''' program so the new DLL is loaded.
    ''' </summary>
    Public Sub DLL_Download()
        Dim yol As String = ""

        ' The wait cursor stays on while the download blocks the calling thread. It is reset only
        ' at the end of the successful path.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        yol = X_EXE_Yolu()

        Try
            ' Each old-file deletion has its own Try with an empty Catch. A missing file or a
            ' failed delete is ignored, and the next step still runs.
            Kill(yol & "eyazdll4.rar")
        Catch oDosya As Exception
        End Try

        Try
            ' Removing an old .tmp here clears the name that the rename below needs.
            Kill(yol & "eyazdll4.tmp")
        Catch oDosya As Exception
        End Try

        ' En son sürümün indirme linki
        Dim myWebClient As New Net.WebClient
        ' DownloadFile is synchronous and writes the archive next to the executable. Only a
        ' WebException is caught; it shows the message and stops before the current DLL is
        ' touched.
        Try
            myWebClient.DownloadFile("https://guncelleme.example/dosyalar/eyazdll4.rar", yol & "eyazdll4.rar")
        Catch ex As Net.WebException
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' The current DLL is renamed to .tmp so the extracted file can take the eyazdll4.dll name.
        ' This rename is outside any Try, so a failure here leaves the method with an exception.
        Rename(yol & "eyazdll4.dll", yol & "eyazdll4.tmp")

        Try
            ' Process.Start returns as soon as the extractor is launched. It does not wait for
            ' extraction to finish, so the closing message can appear while files are still being
            ' written.
            Process.Start("winrar.exe", " x """ + yol + "eyazdll4.rar"" """ + yol + "\""")


        Catch ex As Exception
            ' If the extractor cannot be started, the renamed DLL is moved back. The program
            ' folder is then left with its original eyazdll4.dll.
            Rename(yol & "eyazdll4.tmp", yol & "eyazdll4.dll")
            MsgBox("HATA : " + ex.Message)
            Exit Sub
        End Try


        ' Reached only when the download and the extractor launch both succeeded.
        Cursor.Current = System.Windows.Forms.Cursors.Default

        ' A restart is required because the already loaded library is not reloaded by this method.
        MessageBox.Show("Dll İnternetten İndirildi. Programı Yeniden Çalıştırınız.", "eyazdll4.dll Güncellemesi")

    End Sub


End Module
