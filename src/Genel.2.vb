Imports Microsoft.Win32

Partial Module Genel

    ''' <summary>
    ''' Adds one OTL_HizDet row for each row of SDT and returns True once the loop ends. Each row's
    ''' a_sid, a_mik and a_tut supply the stock key, the quantity and the line total.
    ''' </summary>
    Function OTL_Hizmet_Ekle(ByVal RezID As Int64, ByVal SDT As DataTable, ByVal Ads_ID As Long, Yer As String)
        Dim H As String
        Dim dt As New DataTable
        Dim sy As Int64 = 0
        Dim miktar As Int64 = 0
        Dim hstokid As Double = 0
        Dim oran As Double = 0
        Dim tutar As Double = 0
        Dim hizmetid As Int64 = 0
        Dim depid As Int64 = 0
        Dim ggid As Int64 = 0
        Dim TARIH As String = ""

        H = ""
        H = "SELECT a_id, a_tarih"
        H = H & " FROM " & eyaz.eyazdll4.KUL.tfrm & "OTL_GunSonu"
        H = H & " WHERE (a_yapildi = 'False')"
        ' Only the first row of OTL_GunSonu with a_yapildi 'False' matters. Its a_tarih dates
        ' every inserted row, and when no such row exists TARIH stays empty and each insert uses
        ' the current date instead.
        dt = eyaz.eyazdll4.SQL_TABLO_2005(eyaz.eyazdll4.B_SQL, H, "A", False, False, False, False)
        If dt.Rows.Count <> 0 Then TARIH = eyaz.eyazdll4.NULA(dt, 0, "a_tarih")

        For sy = 0 To SDT.Rows.Count - 1

            ' miktar carries the row's a_sid and serves only as the stock id in the two lookups
            ' below. hstokid carries a_mik and is written as a_miktar.
            miktar = eyaz.eyazdll4.NULD(SDT, sy, "a_sid")
            hstokid = eyaz.eyazdll4.NULD(SDT, sy, "a_mik")
            ' The unit price is derived from the total. For example, a_tut 150 and a_mik 3 give
            ' oran 50, which is stored as a_fiyat while 150 goes to a_tutar.
            oran = eyaz.eyazdll4.NULD(SDT, sy, "a_tut") / eyaz.eyazdll4.NULD(SDT, sy, "a_mik")
            tutar = eyaz.eyazdll4.NULD(SDT, sy, "a_tut")

            H = ""
            ' Finds the OTL_Hizmet row whose a_tsetid points at this stock id. Its a_id and a_ggid
            ' become a_hizid and a_ggid of the new row.
            H = "SELECT     Hizmet.a_id, Hizmet.a_ggid"
            H = H & " FROM     " & eyaz.eyazdll4.KUL.tfrm & "OTL_Hizmet AS Hizmet INNER JOIN"
            H = H & " " & eyaz.eyazdll4.KUL.tfrm & "stok AS Stok ON Hizmet.a_tsetid = Stok.a_id"
            H = H & "  WHERE (Stok.a_id = " & miktar & ")"
            dt = eyaz.eyazdll4.SQL_TABLO(H, "DT", False, False, False)
            hizmetid = eyaz.eyazdll4.NULN(dt, 0, "a_id")
            ggid = eyaz.eyazdll4.NULN(dt, 0, "a_ggid")

            ' Both branches look up the department through the kitchen's branch. When Yer is
            ' "TAHSILAT" the join reads the table named men_adisyon with "g" appended instead of
            ' men_adisyon.
            If Yer <> "TAHSILAT" Then
                H = ""
                H = "Select OTL_SubeDep.a_departman_id "
                H = H & " FROM     " & eyaz.eyazdll4.KUL.tfrm & "OTL_SubeDep AS OTL_SubeDep INNER JOIN"
                H = H & " " & eyaz.eyazdll4.KUL.tfrm & "men_mutfak AS men_mutfak ON OTL_SubeDep.a_sube_id = men_mutfak.a_sube INNER JOIN"
                H = H & " " & eyaz.eyazdll4.KUL.tfrm & "men_adisyon AS men_adisyon ON men_mutfak.a_id = men_adisyon.a_mutfakid"
                H = H & " WHERE men_adisyon.a_sid=" & miktar
                dt = eyaz.eyazdll4.SQL_TABLO(H, "DT", False, False, False)
            Else
                H = ""
                H = "Select OTL_SubeDep.a_departman_id "
                H = H & " FROM     " & eyaz.eyazdll4.KUL.tfrm & "OTL_SubeDep AS OTL_SubeDep INNER JOIN"
                H = H & " " & eyaz.eyazdll4.KUL.tfrm & "men_mutfak AS men_mutfak ON OTL_SubeDep.a_sube_id = men_mutfak.a_sube INNER JOIN"
                H = H & " " & eyaz.eyazdll4.KUL.tfrm & "men_adisyon" & "g AS men_adisyon ON men_mutfak.a_id = men_adisyon.a_mutfakid"
                H = H & " WHERE men_adisyon.a_sid=" & miktar
                dt = eyaz.eyazdll4.SQL_TABLO(H, "DT", False, False, False)
            End If

            ' depid is taken from the first matching row of whichever of the two lookups ran.
            depid = eyaz.eyazdll4.NULN(dt, 0, "a_departman_id")

            H = ""
            H = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "OTL_HizDet"
            H = H & " (a_rezid , a_islrezid ,a_odemeid ,a_tarih ,a_saat,a_hizid,a_aciklama,a_miktar,a_fiyat,a_tutar,a_dovid,a_dovkur,a_dovtut,a_depid,"
            H = H & " a_ggid,a_modid,a_cuser,a_cdate,a_muser,a_mdate)"
            H = H & " VALUES("
            ' The same RezID is written to both a_rezid and a_islrezid, and a_odemeid is fixed at
            ' 1.
            H = H & " " & RezID & ","
            H = H & " " & RezID & ","
            H = H & " " & 1 & ","
            ' a_tarih gets the date alone and a_saat gets the same date followed by the current
            ' TimeString. Both are converted by TR2UK first.
            If TARIH = "" Then
                H = H & " N'" & eyaz.eyazdll4.TTAR.TR2UK(eyaz.eyazdll4.TTAR.TARIH()) & "',"
                H = H & " N'" & eyaz.eyazdll4.TTAR.TR2UK(eyaz.eyazdll4.TTAR.TARIH()) & " " & TimeString & "',"
            Else
                H = H & " N'" & eyaz.eyazdll4.TTAR.TR2UK(TARIH) & "',"
                H = H & " N'" & eyaz.eyazdll4.TTAR.TR2UK(TARIH) & " " & TimeString & "',"
            End If
            H = H & " " & hizmetid & ","
            H = H & " N'" & "ADISYON - " & Ads_ID & "',"
            ' Invariant culture keeps "." as the decimal separator, for example 12.5 rather than
            ' 12,5. A comma would add an extra value to the VALUES list.
            H = H & " " & hstokid.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            H = H & " " & oran.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            H = H & " " & tutar.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            ' The currency id is 0 and the rate is 1, so a_dovtut repeats tutar.
            H = H & " " & 0 & ","
            H = H & " " & 1 & ","
            H = H & " " & tutar.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            H = H & " " & depid & ","
            H = H & " " & ggid & ","
            H = H & " " & 1 & ","
            ' The current user's KOD fills both a_cuser and a_muser. Both a_cdate and a_mdate get
            ' today's short date through TR2UK.
            H = H & " " & eyaz.eyazdll4.KUL.KOD & ","
            H = H & " N'" & eyaz.eyazdll4.TTAR.TR2UK(System.DateTime.Now.ToShortDateString) & "',"
            H = H & " " & eyaz.eyazdll4.KUL.KOD & ","
            H = H & " N'" & eyaz.eyazdll4.TTAR.TR2UK(System.DateTime.Now.ToShortDateString) & "'"
            H = H & " )"
            eyaz.eyazdll4.SQL_KOS(H, False)
        Next

        OTL_Hizmet_Ekle = True

    End Function

    ''' <summary>
    ''' Returns True only when the MD5_Hesapla value of the running volume's serial equals the
    ''' registry value Terminal. Any failure sets demo_mod True and paket_mod "10" and returns
    ''' False. Along the way YMS is also decided.
    ''' </summary>
    Function Lisan_Aktivasyon() As Boolean
        Dim LRegistry As RegistryKey
        LRegistry = Registry.LocalMachine
        Dim oku_kullanici As String = ""
        Dim oku_sifre As String = ""
        Dim oku_terminal As String = ""
        Dim oku_tescil As String = ""
        Dim oku_x As String = ""
        Dim VBIL As New Vol_Bilgi
        Dim s_No As Integer = 0
        Try
            'Kayıt listesinden veri oku
            LRegistry = LRegistry.OpenSubKey("SOFTWARE\\LANNOLIX\\ADISYON")
            oku_kullanici = LRegistry.GetValue("Lisans_Kodu")
            oku_sifre = LRegistry.GetValue("Lisans_Sifre")
            oku_terminal = LRegistry.GetValue("Terminal")
            oku_tescil = LRegistry.GetValue("Tescil")
            Try
                ' YMS stays 1 only when the registry value is 1 and the first line of key.xad,
                ' decoded by Kripto with Islem 0, equals Terminal. A missing file or any error in
                ' this inner block sets it to 0 without affecting the license result.
                YMS = LRegistry.GetValue("YMS")
                If YMS = 1 Then
                    If eyaz.eyazdll4.VAR_MI("key.xad") Then
                        Dim dokono As String = ""
                        ' key.xad is read with file number 1 and only its first line is compared.
                        FileOpen(1, "key.xad", OpenMode.Input)
                        dokono = LineInput(1)
                        dokono = Kripto(dokono, 0)
                        FileClose(1)
                        If dokono = oku_terminal Then
                            YMS = 1
                        Else
                            YMS = 0
                        End If
                    Else
                        YMS = 0
                    End If
                End If

            Catch ex As Exception
                YMS = 0
            End Try
        Catch ex As Exception
            Genel.demo_mod = True : Genel.paket_mod = "10" : Return False
        End Try

        ' The hardware check runs only after the registry values were read successfully.
        VBIL = Vol_Seri_Nosu()
        If VBIL.Vol_Md5 <> oku_terminal Then
            Genel.demo_mod = True : Genel.paket_mod = "10" : Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Fills the label with the stock's group, code, name and points, then adds the depot DEP's
    ''' name and the remaining quantity there. The background colour is chosen from the stock type
    ''' named after the stock's group.
    ''' </summary>
    Sub BAS_BILGI(ByVal B As String, ByRef dg As Label, ByVal DEP As Int64)
        Dim H As String
        Dim dt As New DataTable
        Dim dt1 As New DataTable
        Dim dt2 As New DataTable
        H = ""
        dg.Text = ""

        H = ""
        H = H & " SELECT a_id, a_kod, a_adi, a_grup1, a_puan"
        H = H & " FROM " & eyaz.eyazdll4.KUL.tfrm & "stok "
        ' Single quotes in B are doubled so the code stays one quoted SQL literal.
        H = H & " WHERE (a_kod = N'" & Replace(B, "'", "''") & "')"
        dt = eyaz.eyazdll4.SQL_TABLO(H)

        dg.Text = "Stok Grubu : " & eyaz.eyazdll4.NULA(dt, 0, "a_grup1") & "  Stok : " & eyaz.eyazdll4.NULA(dt, 0, "a_kod") & "  " & eyaz.eyazdll4.NULA(dt, 0, "a_adi") & "  Puan:" & eyaz.eyazdll4.NULD(dt, 0, "a_puan") & "  "

        H = ""
        H = "SELECT a_ambid, a_id, a_kalan"
        H = H & " FROM " & eyaz.eyazdll4.KUL.tfrm & "stokdeg"
        ' The stock id comes from the first stock row found, so the quantity shown is for that
        ' stock in depot DEP.
        H = H & " WHERE (a_ambid = " & DEP & ") AND (a_id = " & eyaz.eyazdll4.NULN(dt, 0, "a_id") & ")"
        dt1 = eyaz.eyazdll4.SQL_TABLO(H)

        H = ""
        H = "SELECT a_id, a_kod, a_adi"
        H = H & " FROM " & eyaz.eyazdll4.KUL.tfrm & "ambar"
        H = H & " WHERE(a_id = " & DEP & ")"
        dt2 = eyaz.eyazdll4.SQL_TABLO(H)
        dg.Text = dg.Text & "       " & eyaz.eyazdll4.NULA(dt2, 0, "a_adi") & "  Deposundaki Miktar : " & eyaz.eyazdll4.NULA(dt1, 0, "a_kalan")

        H = ""
        H = "SELECT a_id, a_kod, a_adi, a_uyar, a_renk"
        H = H & " FROM " & eyaz.eyazdll4.KUL.tfrm & "stoktur"
        H = H & " WHERE (a_adi = N'" & Replace(eyaz.eyazdll4.NULA(dt, 0, "a_grup1"), "'", "''") & "')"
        dt2 = eyaz.eyazdll4.SQL_TABLO(H)

        ' When the matching stoktur row's a_uyar equals XL_Evet, a_renk is used as an ARGB integer
        ' for the background. Otherwise SteelBlue is used.
        If eyaz.eyazdll4.NULA(dt2, 0, "a_uyar") = eyaz.eyazdll4.XL_Evet Then
            dg.BackColor = Color.FromArgb(eyaz.eyazdll4.NULN(dt2, 0, "a_renk"))
        Else
            dg.BackColor = Color.SteelBlue
        End If

    End Sub

    ''' <summary>
    ''' The drive letter is the first character of the executable path, so the serial read is that
    ''' of the volume the program runs from.
    ''' </summary>
    Function Vol_Seri_Nosu() As Vol_Bilgi
        Dim HDD_Sur As String = ""
        Dim VBIL As New Vol_Bilgi

        HDD_Sur = Application.ExecutablePath
        HDD_Sur = Mid(HDD_Sur, 1, 1)

        Dim Disk_No As Integer
        Dim Max_Komt_Boyu As Integer
        Dim Dosya_Sys_Flag As Integer
        Dim VolBuffer As New System.Text.StringBuilder(260) ' Disk Adı
        Dim FShellBuffer As New System.Text.StringBuilder(260)
        ' GetVolumeInformation writes the serial into Disk_No and the volume name into VolBuffer.
        ' Both buffers are sized 260 to match the lengths passed.
        GetVolumeInformation(HDD_Sur & ":\", VolBuffer, 260, Disk_No, Max_Komt_Boyu, Dosya_Sys_Flag, _
            FShellBuffer, 260)
        VBIL.Vol_Nosu = Disk_No.ToString
        ' Vol_Md5 is the value Lisan_Aktivasyon compares against the registry Terminal value.
        VBIL.Vol_Md5 = eyaz.eyazdll4.MD5_Hesapla(VBIL.Vol_Nosu)
        VBIL.Vol_Adi = VolBuffer.ToString
        Return VBIL

    End Function

    ''' <summary>
    ''' Builds a text of machine facts, one per line: system directory, machine name, drives,
    ''' processor values, BIOS values and OS version. Each step sits in its own Try, so one failing
    ''' read only drops that line.
    ''' </summary>
    Function Reg_Oku() As String
        Dim H As String
        H = ""
        ' When an expression throws, H keeps its previous value, so no empty line is added for
        ' that step.
        Try : H = System.Environment.SystemDirectory.ToString : Catch ex As Exception : End Try
        Try : H = H & vbCrLf & System.Environment.MachineName.ToString() : Catch ex As Exception : End Try
        Try
            Dim LogicalDrives() As String = System.Environment.GetLogicalDrives()
            H = H & vbCrLf & String.Join(", ", LogicalDrives)
        Catch ex As Exception
        End Try

        Dim LRegistry As RegistryKey
        LRegistry = Registry.LocalMachine
        Try
            LRegistry = LRegistry.OpenSubKey("HARDWARE\\DESCRIPTION\\System\\CentralProcessor\\0")
            ' If the processor key cannot be opened, LRegistry becomes Nothing and the following
            ' reads throw and are skipped.
            H = H & vbCrLf & LRegistry.GetValue("ProcessorNameString") : Catch ex As Exception : End Try
        Try : H = H & vbCrLf & LRegistry.GetValue("~MHz") : Catch ex As Exception : End Try
        Try : H = H & vbCrLf & LRegistry.GetValue("Identifier") : Catch ex As Exception : End Try
        Try : H = H & vbCrLf & LRegistry.GetValue("Update Status") : Catch ex As Exception : End Try
        Try : H = H & vbCrLf & LRegistry.GetValue("VendorIdentifier") : Catch ex As Exception : End Try
        Dim LRegistry2 As RegistryKey
        LRegistry2 = Registry.LocalMachine
        ' This open is outside any Try. If it returns Nothing, every LRegistry2 read below throws
        ' and is skipped.
        LRegistry2 = LRegistry2.OpenSubKey("HARDWARE\\DESCRIPTION\\System")

        Try : H = H & vbCrLf & LRegistry2.GetValue("SystemBiosDate") : Catch ex As Exception : End Try
        Try
            ' BIOS version values are joined with ", " into a single line.
            H = H & vbCrLf & String.Join(", ", LRegistry2.GetValue("SystemBiosVersion"))
        Catch ex As Exception
        End Try
        Try : H = H & vbCrLf & LRegistry2.GetValue("VideoBiosDate") : Catch ex As Exception : End Try
        Try
            H = H & vbCrLf & String.Join(", ", LRegistry2.GetValue("VideoBiosVersion"))
        Catch ex As Exception
        End Try
        Try : H = H & vbCrLf & System.Environment.OSVersion.ToString : Catch ex As Exception : End Try

        ' Quotes are doubled so the result can be placed inside a quoted SQL literal.
        H = H.Replace("'", "''")
        Return H

    End Function

    ''' <summary>
    ''' For tur "2000" and any other unknown tur, csql is returned unchanged. For "2005" a new
    ''' string is built from four keys of csql.
    ''' </summary>
    Public Function sql_con_Text(ByVal tur As String, ByVal csql As String) As String
        Dim con As String = csql
        Dim t As String = ""
        Dim u48 As Integer = 0
        Dim u As Integer = 0
        Dim adr As String = ""
        Dim kat As String = ""
        Dim kul As String = ""
        Dim sif As String = ""

        t = ""
        t = t & "Auto Translate=True;"
        t = t & "User ID=sa;"
        t = t & "Tag with column collation when possible=False;"
        t = t & "Data Source=.;"
        t = t & "Password=sa;"
        t = t & "Initial Catalog=lannolix;"
        t = t & "Use Procedure for Prepare=1;"
        t = t & "Provider=" & Chr(34) & "SQLOLEDB.1" & Chr(34) & ";"
        t = t & "Persist Security Info=True;"
        t = t & "Workstation ID=127.0.0.1;"
        t = t & "Use Encryption for Data=False;"
        t = t & "Packet Size=4096;"

        If tur = "2000" Then
            con = csql
        ElseIf tur = "2005" Then
            ' Each key's value runs from just after the key text to the next ";" or the end, and
            ' matching is case-sensitive. For example, "Data Source=SRV;Initial Catalog=DB;" gives
            ' InStr 1, the scan starts at 13, and adr becomes "SRV".
            u48 = InStr(csql, "Data Source=", CompareMethod.Binary)
            For u = (u48 + 12) To Len(csql)
                If Mid(csql, u, 1) <> ";" Then
                    adr = adr & Mid(csql, u, 1)
                Else
                    Exit For
                End If
            Next
            u48 = InStr(csql, "Initial Catalog=", CompareMethod.Binary)
            For u = (u48 + 16) To Len(csql)
                If Mid(csql, u, 1) <> ";" Then
                    kat = kat & Mid(csql, u, 1)
                Else
                    Exit For
                End If
            Next
            u48 = InStr(csql, "User ID=", CompareMethod.Binary)
            For u = (u48 + 8) To Len(csql)
                If Mid(csql, u, 1) <> ";" Then
                    kul = kul & Mid(csql, u, 1)
                Else
                    Exit For
                End If
            Next
            u48 = InStr(csql, "Password=", CompareMethod.Binary)
            For u = (u48 + 9) To Len(csql)
                If Mid(csql, u, 1) <> ";" Then
                    sif = sif & Mid(csql, u, 1)
                Else
                    Exit For
                End If
            Next
            ' The rebuilt string carries only server, catalog, user and password, with Integrated
            ' Security=False. All other keys of csql are dropped.
            con = "Data Source=" & adr & _
            ";Integrated Security=False" & _
            ";Initial Catalog=" & kat & _
            ";User ID=" & kul & _
            ";Password=" & sif & _
            ""
        Else

        End If
        Return con
    End Function

    ''' <summary>
    ''' With Islem 1, veri is encoded behind a random one-character key. With Islem 0, such a text
    ''' is decoded. Any other Islem returns an empty string.
    ''' </summary>
    Function Kripto(ByVal veri As String, ByVal Islem As Int64) As String
        Dim x As Int64 = 0
        Dim ii As Int64 = 0
        Dim kripto_veri As String = ""
        Dim msj As String = ""
        Dim anahtar As String = ""
        Dim c1 As Int64
        Dim kSonuc As String = ""
        Do
            Randomize()
            If Islem = 1 Then
                ' Rnd gives 0 up to below 1, so the rounded c1 lies between 33 and 126. The key
                ' character is written first in the result.
                c1 = Rnd() * 93 + 33

                kripto_veri = veri
                'Anahtar rastgele olarak seçilen bir karakter olan acilir
                anahtar = Chr(c1)
                kSonuc = anahtar
                For x = 1 To Len(kripto_veri)
                    msj = Mid(kripto_veri, x, 1)
                    ' Each character is XORed with the key's code. For example, key "A" (65) and
                    ' "B" (66) give Chr(3), and decoding Chr(3) with 65 gives "B" back.
                    msj = Chr(Asc(msj) Xor Asc(anahtar)) 'XOR işlemi yapan bölüm
                    ' A character whose XOR would be null, LF or CR is kept as it was. Decoding
                    ' applies the same rule.
                    If msj = vbNullChar Then msj = Mid(kripto_veri, x, 1)
                    If msj = vbLf Then msj = Mid(kripto_veri, x, 1)
                    If msj = vbCr Then msj = Mid(kripto_veri, x, 1)
                    kSonuc = kSonuc & msj
                Next
                ' If the result contains LF or CR, a new key is drawn and the whole text is
                ' encoded again. The result must stay on one line, because Lisan_Aktivasyon reads
                ' key.xad with a single LineInput.
                If InStr(kSonuc, vbLf) > 0 Then
                    GoTo yeniden
                ElseIf InStr(kSonuc, vbCr) > 0 Then
                    GoTo yeniden
                End If
            End If
            Exit Do
yeniden:
        Loop

        If Islem = 0 Then
            ' The first character is taken as the key and the rest is XORed with it, character by
            ' character.
            kripto_veri = Mid(veri, 2, Len(veri)) '1 karakterlik anahtarı kaldırıyor acilir
            anahtar = Mid(veri, 1, 1)
            kSonuc = ""
            For x = 1 To Len(kripto_veri)
                msj = Mid(kripto_veri, x, 1)
                msj = Chr(Asc(msj) Xor Asc(anahtar))
                If msj = vbNullChar Then msj = Mid(kripto_veri, x, 1)
                If msj = vbLf Then msj = Mid(kripto_veri, x, 1)
                If msj = vbCr Then msj = Mid(kripto_veri, x, 1)
                kSonuc = kSonuc & msj
            Next
        End If
        Return kSonuc

    End Function

    ''' <summary>
    ''' Returns the next number of counter Tur. The first call for a Tur stores and returns 1, and
    ''' later calls return the raised value.
    ''' </summary>
    Public Function Max_Bul(ByVal Tur As Int64) As Int64
        Dim H As String = ""
        Dim dt As New DataTable
        H = ""
        H = "SELECT a_tur, a_sayac"
        H = H & " FROM " & eyaz.eyazdll4.KUL.tfrm & "men_max_id"
        H = H & " WHERE a_tur = " & Tur & ""
        dt = eyaz.eyazdll4.SQL_TABLO(H, "T", False, False, False)
        If dt.Rows.Count = 0 Then
            H = ""
            H = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_max_id (a_tur, a_sayac)"
            H = H & " VALUES "
            H = H & " ("
            H = H & " " & Tur & ","
            H = H & " " & 1 & ""
            H = H & " )"
            ' Another terminal may have written the first row meanwhile: then its key refuses this one.
            If eyaz.eyazdll4.SQL_KOS(H, False) Then Return 1
        End If
        ' The counter is raised and read in one statement, so two terminals never get the same value.
        H = "UPDATE " & eyaz.eyazdll4.KUL.tfrm & "men_max_id "
        H = H & " SET "
        H = H & " a_sayac = a_sayac + 1 OUTPUT INSERTED.a_sayac"
        H = H & " WHERE a_tur = " & Tur & ""
        ' For example, a stored a_sayac of 7 becomes 8, and 8 is read from the OUTPUT row. This
        ' path is also taken when the INSERT was refused.
        dt = eyaz.eyazdll4.SQL_TABLO(H, "T", False, False, False)
        Return eyaz.eyazdll4.NULN(dt, 0, "a_sayac")
    End Function
End Module
