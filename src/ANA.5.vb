' Handles several events of the ANA main form. A right-click on Label7, after confirmation, copies
' rows from a fixed list of tables into matching tables carrying the KUL.tfrm prefix, emptying
' only the prefixed sube table first. The end-of-day report item totals quantity and amount per
' stock item for the date from TARIH(). It renders them in one of two text layouts chosen by
' PRNADI and stores the text as a row in the prefixed men_pserver table instead of printing
' directly. The other items open child forms under F_Ana, two of them only after the shift check
' passes when Vardiya_Kullanim is set.
Imports System.Net.Dns
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports eyaz.eyazdll4
Imports eyaz.eyazdll4.TTAR
Imports eyaz.eyazdll1

Partial Public Class ANA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole copy only on a right mouse button press; any other button falls through and
    ''' nothing happens.
    ''' </summary>
    Private Sub Label7_MouseDown(ByVal sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label7.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Answering with XL_Hayir aborts before FARE is called or any SQL runs, so declining
            ' leaves both sides untouched.
            If eyaz.eyazdll4.MKUTU("Şirket Verileri Taşınsın mı ?", "HE", "Uyarı") = XL_Hayir Then Exit Sub
            Dim SSQL As String
            ' FARE(Me, 1) here is paired with FARE(Me, 0) after the last statement, so any step
            ' added to this method belongs between the two calls.
            eyaz.eyazdll4.FARE(Me, 1)
            SSQL = ""
            ' Each copy is an INSERT ... SELECT with the same explicit column list on both sides.
            ' The source is the unprefixed table and the target is the KUL.tfrm-prefixed one, so
            ' the column lists must stay in the same order and the same count if either schema
            ' changes.
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "pda_tanim (a_adi, a_port, a_sube, a_yol)"
            SSQL = SSQL & " SELECT  a_adi, a_port, a_sube, a_yol"
            SSQL = SSQL & " FROM pda_tanim"
            ' The target tables are not cleared before these inserts (only sube is), so running
            ' the copy a second time inserts the same source rows again.
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_yetki_user(a_userid, a_tutkap, a_urukap, a_adiyaz, a_mutyaz, a_bedelsiz, a_ikram, a_iptal, a_caller, a_acikhesap)"
            SSQL = SSQL & " SELECT   a_userid, a_tutkap, a_urukap, a_adiyaz, a_mutyaz, a_bedelsiz, a_ikram, a_iptal, a_caller, a_acikhesap"
            SSQL = SSQL & " FROM men_yetki_user"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_urunmutfak(a_mid, a_sid)"
            SSQL = SSQL & " SELECT     a_mid, a_sid"
            SSQL = SSQL & " FROM men_urunmutfak"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_urundetay(a_sid, a_not)"
            SSQL = SSQL & " SELECT     a_sid, a_not"
            SSQL = SSQL & " FROM men_urundetay"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_telefon(a_anahtar, a_hat, a_telefon, a_tarih, a_tarsa, a_saat, a_durum)"
            SSQL = SSQL & " SELECT     a_anahtar, a_hat, a_telefon, a_tarih, a_tarsa, a_saat, a_durum"
            SSQL = SSQL & " FROM men_telefon"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_tanim(a_id, a_veri1, a_veri2, a_veri3, a_veri4, a_yazici, a_esc1, a_esc2, a_zaman, a_bekle, a_adsbas, a_adsson1, a_adsson2, a_adsson3, a_adsson4, a_adsson5, a_mamsttik, a_mausttik, a_maugttik, a_hausttik, a_haugttik, a_chtur, a_chgrp, a_kisisay)"
            SSQL = SSQL & " SELECT     a_id, a_veri1, a_veri2, a_veri3, a_veri4, a_yazici, a_esc1, a_esc2, a_zaman, a_bekle, a_adsbas, a_adsson1, a_adsson2, a_adsson3, a_adsson4, a_adsson5, a_mamsttik, a_mausttik, a_maugttik, a_hausttik, a_haugttik, a_chtur, a_chgrp, a_kisisay"
            SSQL = SSQL & " FROM men_tanim"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_sube_user(a_sid, a_uid)"
            SSQL = SSQL & " SELECT     a_sid, a_uid"
            SSQL = SSQL & " FROM men_sube_user"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_sube_depo(a_sid, a_did)"
            SSQL = SSQL & " SELECT     a_sid, a_did"
            SSQL = SSQL & " FROM men_sube_depo"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = ""
            ' The prefixed sube table is the only target emptied first, so after the copy it holds
            ' exactly the rows read from men_sube.
            SSQL = "DELETE "
            SSQL = SSQL & " FROM " & eyaz.eyazdll4.KUL.tfrm & "sube"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            ' The source here is men_sube rather than a table named sube, so the target and source
            ' names differ for this one copy.
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "sube(a_id, a_kod, a_adi, a_yazyol)"
            SSQL = SSQL & " SELECT     a_id, a_kod, a_adi, a_yazyol"
            SSQL = SSQL & " FROM men_sube"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)

            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_smenugstok(a_id, a_gadi, a_sid, a_mik)"
            SSQL = SSQL & " SELECT     a_id, a_gadi, a_sid, a_mik"
            SSQL = SSQL & " FROM men_smenugstok"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_smenugrp(a_id, a_gadi, a_mik)"
            SSQL = SSQL & " SELECT     a_id, a_gadi, a_mik"
            SSQL = SSQL & " FROM men_smenugrp"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_smenu(a_id)"
            SSQL = SSQL & " SELECT a_id"
            SSQL = SSQL & " FROM men_smenu"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)

            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_silinen(a_id, a_sirax, a_adno, a_cid, a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_not, a_tarih, a_saat, a_userid, a_sebepid)"
            SSQL = SSQL & " SELECT     a_id, a_sirax, a_adno, a_cid, a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_not, a_tarih, a_saat, a_userid, a_sebepid"
            SSQL = SSQL & " FROM men_silinen"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_pserver_arsiv(a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum, a_sube, a_masa)"
            SSQL = SSQL & " SELECT     a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum, a_sube, a_masa"
            SSQL = SSQL & " FROM men_pserver_arsiv"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_pserver(a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum, a_sube, a_masa)"
            SSQL = SSQL & " SELECT     a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum, a_sube, a_masa"
            SSQL = SSQL & " FROM men_pserver"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_pdasiparis(a_pda, a_sira, a_mid, a_sid, a_mik, a_brf, a_tut, a_not, a_tarih, a_saat, a_userid, a_yildiz)"
            SSQL = SSQL & " SELECT     a_pda, a_sira, a_mid, a_sid, a_mik, a_brf, a_tut, a_not, a_tarih, a_saat, a_userid, a_yildiz"
            SSQL = SSQL & " FROM men_pdasiparis"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)

            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_panmas(a_pid, a_adi)"
            SSQL = SSQL & " SELECT     a_pid, a_adi"
            SSQL = SSQL & " FROM men_panmas"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_pandet(a_pid, a_sat, a_sut, a_sid)"
            SSQL = SSQL & " SELECT     a_pid, a_sat, a_sut, a_sid"
            SSQL = SSQL & " FROM men_pandet"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)

            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_ozellik(a_id, a_satyuk, a_sutgen, a_fontadi, a_fontebat, a_fontstil, a_fonthiza, a_yazirenk, a_zeminrenk)"
            SSQL = SSQL & " SELECT     a_id, a_satyuk, a_sutgen, a_fontadi, a_fontebat, a_fontstil, a_fonthiza, a_yazirenk, a_zeminrenk"
            SSQL = SSQL & " FROM men_ozellik"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_mutfak(a_id, a_kod, a_adi, a_yazyol, a_sandalye, a_tur, a_yerid, a_durum, a_sira, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_sube)"
            SSQL = SSQL & " SELECT     a_id, a_kod, a_adi, a_yazyol, a_sandalye, a_tur, a_yerid, a_durum, a_sira, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_sube"
            SSQL = SSQL & " FROM men_mutfak"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)

            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_menumas(a_id, a_kod, a_adi, a_durum, a_sira, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime)"
            SSQL = SSQL & " SELECT     a_id, a_kod, a_adi, a_durum, a_sira, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime"
            SSQL = SSQL & " FROM men_menumas"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_menudet(a_id, a_sid, a_fiyat, a_mik, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime)"
            SSQL = SSQL & " SELECT     a_id, a_sid, a_fiyat, a_mik, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime"
            SSQL = SSQL & " FROM men_menudet"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)

            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_menu2mas(a_id, a_kod, a_adi, a_durum, a_sid, a_sira, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime)"
            SSQL = SSQL & " SELECT     a_id, a_kod, a_adi, a_durum, a_sid, a_sira, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime"
            SSQL = SSQL & " FROM men_menu2mas"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_menu2det(a_id, a_sid, a_fiyat, a_mik, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime)"
            SSQL = SSQL & " SELECT     a_id, a_sid, a_fiyat, a_mik, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime"
            SSQL = SSQL & " FROM men_menu2det"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            ' men_max_id holds a_tur/a_sayac pairs and is copied as-is, so the target receives the
            ' source's counter values unchanged.
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_max_id(a_tur, a_sayac)"
            SSQL = SSQL & " SELECT     a_tur, a_sayac"
            SSQL = SSQL & " FROM men_max_id"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_masbir(a_amid, a_ymid)"
            SSQL = SSQL & " SELECT     a_amid, a_ymid"
            SSQL = SSQL & " FROM men_masbir"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_masayer(a_id, a_kod, a_adi, a_harita, a_sira, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_sube)"
            SSQL = SSQL & " SELECT   a_id, a_kod, a_adi, a_harita, a_sira, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_sube"
            SSQL = SSQL & " FROM men_masayer"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_masa_tahsil(a_masid, a_sira, a_turad, a_id, a_tutar)"
            SSQL = SSQL & " SELECT     a_masid, a_sira, a_turad, a_id, a_tutar"
            SSQL = SSQL & " FROM men_masa_tahsil"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_masa(a_id, a_kod, a_adi, a_sandalye, a_tur, a_yerid, a_durum, a_sira, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_acsaat, a_cariid, a_kisisay, a_t, a_x, a_y, a_w, a_h, a_r, a_adsnosu, a_sube, a_adsbas)"
            SSQL = SSQL & " SELECT  a_id, a_kod, a_adi, a_sandalye, a_tur, a_yerid, a_durum, a_sira, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_acsaat, a_cariid, a_kisisay, a_t, a_x, a_y, a_w, a_h, a_r, a_adsnosu, a_sube, a_adsbas"
            SSQL = SSQL & " FROM men_masa"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)

            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_iptal_neden(a_id, a_kod, a_adi)"
            SSQL = SSQL & " SELECT     a_id, a_kod, a_adi"
            SSQL = SSQL & " FROM men_iptal_neden"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_gtblsonfat(a_user, a_sira, a_sube, a_ftur, a_fid, a_ktarih, a_mid, a_yer)"
            SSQL = SSQL & " SELECT     a_user, a_sira, a_sube, a_ftur, a_fid, a_ktarih, a_mid, a_yer"
            SSQL = SSQL & " FROM men_gtblsonfat"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_gtblson(a_user, a_sira, a_sube, a_subead, a_ftur, a_fid, a_evrak, a_refid, a_etur, a_eid, a_tutar, a_refkod, a_refadi, a_masaadi, a_tarih, a_islemyer)"
            SSQL = SSQL & " SELECT     a_user, a_sira, a_sube, a_subead, a_ftur, a_fid, a_evrak, a_refid, a_etur, a_eid, a_tutar, a_refkod, a_refadi, a_masaadi, a_tarih, a_islemyer"
            SSQL = SSQL & " FROM men_gtblson"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_caritahsil(a_tur, a_id, a_cid, a_tarih, a_tutar)"
            SSQL = SSQL & " SELECT     a_tur, a_id, a_cid, a_tarih, a_tutar"
            SSQL = SSQL & " FROM men_caritahsil"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_adskapat(a_adid, a_adsira, a_adno, a_cid, a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_not, a_tarih, a_saat, a_userid, a_subeid, a_mutfakid, a_mtarih, a_msaat, a_muserid, a_ttarih, a_tsaat, a_tuserid, a_starih, a_ssaat, a_suserid, a_ktarih, a_ksaat, a_kuserid, a_durum, a_yer, a_adsnosu, a_fatid)"
            SSQL = SSQL & " SELECT     a_adid, a_adsira, a_adno, a_cid, a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_not, a_tarih, a_saat, a_userid, a_subeid, a_mutfakid, a_mtarih, a_msaat, a_muserid, a_ttarih, a_tsaat, a_tuserid, a_starih, a_ssaat, a_suserid, a_ktarih, a_ksaat, a_kuserid, a_durum, a_yer, a_adsnosu, a_fatid"
            SSQL = SSQL & " FROM men_adskapat"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_adisyong(a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_not, a_tarih, a_saat, a_userid, a_cid, a_subeid, a_mutfakid, a_mtarih, a_msaat, a_muserid, a_ttarih, a_tsaat, a_tuserid, a_starih, a_ssaat, a_suserid, a_ktarih, a_ksaat, a_kuserid, a_durum, a_yer, a_yildiz)"
            SSQL = SSQL & " SELECT     a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_not, a_tarih, a_saat, a_userid, a_cid, a_subeid, a_mutfakid, a_mtarih, a_msaat, a_muserid, a_ttarih, a_tsaat, a_tuserid, a_starih, a_ssaat, a_suserid, a_ktarih, a_ksaat, a_kuserid, a_durum, a_yer, a_yildiz"
            SSQL = SSQL & " FROM men_adisyong"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_adisyon(a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_not, a_tarih, a_saat, a_userid, a_cid, a_subeid, a_mutfakid, a_mtarih, a_msaat, a_muserid, a_ttarih, a_tsaat, a_tuserid, a_starih, a_ssaat, a_suserid, a_ktarih, a_ksaat, a_kuserid, a_durum, a_yer, a_yildiz)"
            SSQL = SSQL & " SELECT     a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_not, a_tarih, a_saat, a_userid, a_cid, a_subeid, a_mutfakid, a_mtarih, a_msaat, a_muserid, a_ttarih, a_tsaat, a_tuserid, a_starih, a_ssaat, a_suserid, a_ktarih, a_ksaat, a_kuserid, a_durum, a_yer, a_yildiz"
            SSQL = SSQL & " FROM men_adisyon"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)
            ' The source is tbl_yetki_resto while the target is men_yetki_resto, the second copy
            ' whose source and target names do not match.
            SSQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_yetki_resto(a_userid, a_menukod, a_menuadi, a_yetki, a_name)"
            SSQL = SSQL & " SELECT     a_userid, a_menukod, a_menuadi, a_yetki, a_name"
            SSQL = SSQL & " FROM tbl_yetki_resto"
            eyaz.eyazdll4.SQL_KOS(SSQL, False)

            ' Reached only after every statement above has been issued in order; the completion
            ' message is shown whatever each SQL_KOS call did.
            eyaz.eyazdll4.FARE(Me, 0)
            eyaz.eyazdll4.MKUTU("Aktarım Tamamlandı", "T", "Bilgi")
        End If
    End Sub


    Private Sub A02_14_Click(sender As Object, e As EventArgs) Handles A02_14.Click
        ' The shift check applies only when Vardiya_Kullanim is True; otherwise the form opens
        ' with no check.
        If Vardiya_Kullanim = True Then
            If Vardiya_Kontrol() = False Then
                eyaz.eyazdll4.MKUTU("Vardiya Kaydınız Bulunamadı" & vbCrLf & "Sistem Yöneticinize Başvurun", "T", "Uyarı")
                Exit Sub
            End If
        End If
        ' A new Gider instance is created on every click, so repeated clicks open separate
        ' windows, each an MDI child of F_Ana.
        Dim FRM As New Gider
        FRM.MdiParent = F_Ana
        FRM.Show()
    End Sub
    ''' <summary>
    ''' Builds the end-of-day report text and queues it; nothing is sent to a printer from this
    ''' method.
    ''' </summary>
    Private Sub A03_02_01_Click(sender As Object, e As EventArgs) Handles A03_02_01.Click

        Dim T_Satirx As String = ""
        Dim SSQL As String = ""
        Dim I As Int32 = 0
        ' This starting value of 30 is never used, because the label branch resets A1 to 50 before
        ' its first use.
        Dim A1 As Int64 = 30
        Dim A2 As Double = 0
        Dim A3 As Double = 0
        Dim A4 As String = ""
        Dim S_Table As New DataTable
        ' Declining the prompt returns before the query runs.
        If MKUTU("Gün Sonu Raporu Yazıcıya Gönderilecektir. Devam Etmek İstiyor Musunuz?", "HE", "Bilgi") = XL_Hayir Then Exit Sub
        A4 = ""
        ' Sums a_mik and a_tutar of the KUL.tper-prefixed stkhdet rows per stock code and name.
        ' The rows are joined to stkhmas on a_gc, a_tur and a_id together, and to the
        ' KUL.tfrm-prefixed stok table on a_stok_id.
        A4 = "SELECT " & KUL.tfrm & "stok.a_kod, " & KUL.tfrm & "stok.a_adi, SUM(" & KUL.tper & "stkhdet.a_mik) AS Miktar, SUM(" & KUL.tper & "stkhdet.a_tutar) AS Tutar"
        A4 = A4 & " FROM  " & KUL.tper & "stkhmas INNER JOIN"
        A4 = A4 & " " & KUL.tper & "stkhdet ON " & KUL.tper & "stkhmas.a_gc = " & KUL.tper & "stkhdet.a_gc AND " & KUL.tper & "stkhmas.a_tur = " & KUL.tper & "stkhdet.a_tur AND "
        A4 = A4 & " " & KUL.tper & "stkhmas.a_id = " & KUL.tper & "stkhdet.a_id INNER JOIN"
        A4 = A4 & " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
        ' Only stkhmas rows dated TARIH() (converted by TR2UK) with a_tur = 10 count.
        A4 = A4 & " WHERE (" & KUL.tper & "stkhmas.a_tarih = '" & TR2UK(TARIH()) & "') AND (" & KUL.tper & "stkhmas.a_tur = 10)"
        ' A stkhmas row is also kept only if its a_id appears as a_fatid in a men_adskapat row
        ' whose a_ktarih is that same date. Both BETWEEN bounds are the same value, so this is a
        ' single-day match.
        A4 = A4 & " AND (" & KUL.tper & "stkhmas.a_id IN("
        A4 = A4 & "  SELECT DISTINCT a_fatid"
        A4 = A4 & " FROM " & KUL.tfrm & "men_adskapat"
        A4 = A4 & "  WHERE        (a_ktarih BETWEEN '" & TR2UK(TARIH()) & "' AND '" & TR2UK(TARIH()) & "')))"
        A4 = A4 & " GROUP BY " & KUL.tfrm & "stok.a_kod, " & KUL.tfrm & "stok.a_adi"
        A4 = A4 & " ORDER BY " & KUL.tfrm & "stok.a_kod"
        ' The result is grouped and ordered by stock code, one row per item; an empty result gives
        ' zero rows, zero totals and no item lines below.
        S_Table = SQL_TABLO(A4, "T", False, False, False)

        A2 = 0
        A3 = 0
        ' A2 collects the grand amount from the Tutar column and A3 the grand quantity from
        ' Miktar, both read through NULD.
        For I = 0 To S_Table.Rows.Count - 1
            A2 += NULD(S_Table, I, "Tutar")
            A3 += NULD(S_Table, I, "Miktar")
        Next

        ' An empty PRNADI falls into this label layout too. The two If blocks cannot both match,
        ' and for any other PRNADI value T_Satirx stays empty and an empty text is still queued.
        If PRNADI = "" Or PRNADI = "Barkod Yazıcı" Then
            T_Satirx = ""
            T_Satirx &= Chr(2) & "c0100" & vbCrLf
            T_Satirx = T_Satirx & Chr(2) & "KI503" & vbCrLf ' büyük
            T_Satirx = T_Satirx & Chr(2) & "KW0197" & vbCrLf 'genişlik
            T_Satirx = T_Satirx & Chr(2) & "KI70" & vbCrLf '70 demir alma
            T_Satirx = T_Satirx & Chr(2) & "V0" & vbCrLf
            T_Satirx = T_Satirx & Chr(2) & "L" & vbCrLf
            T_Satirx = T_Satirx & Chr(2) & "SE" & vbCrLf
            T_Satirx = T_Satirx & "H16" & vbCrLf
            T_Satirx = T_Satirx & "PC" & vbCrLf
            T_Satirx = T_Satirx & "A2" & vbCrLf
            T_Satirx = T_Satirx & "D11" & vbCrLf
            T_Satirx = T_Satirx & "120012500100010..." & vbCrLf
            ' Format "##,###.#0" gives digit grouping and two decimals using the current culture's
            ' separators, e.g. 1234.5 becomes 1,234.50 in an invariant-style culture. A total of 0
            ' prints as .00 because the integer digits are optional. A3 is concatenated
            ' unformatted.
            T_Satirx = T_Satirx & "120012500300010" & "Tutar :" & Format(A2, "##,###.#0") & "   " & "Miktar :" & A3 & vbCrLf
            T_Satirx = T_Satirx & "120012500400010-----------------------------------------" & vbCrLf
            ' A1 is the number placed between "1200125" and "0010" on each following line. It
            ' starts at 50 and grows by 13 per item. With three items the item lines carry 50, 63
            ' and 76, then the separator 89, the column header 99, the date 119, the title 149 and
            ' the closing dot 259.
            A1 = 50
            ' Each item line is the name left-aligned to 25 characters, then quantity and amount
            ' right-aligned to 8 and 10, separated by single spaces.
            For I = 0 To S_Table.Rows.Count - 1
                SSQL = ""
                SSQL = Yasla(NULA(S_Table, I, "a_adi"), 25, "SOL")
                SSQL = SSQL & " " & Yasla(NULA(S_Table, I, "Miktar"), 8, "SAG")
                SSQL = SSQL & " " & Yasla(NULA(S_Table, I, "Tutar"), 10, "SAG")
                T_Satirx = T_Satirx + "1200125" & L2S(A1) & "0010" & SSQL & vbCrLf
                A1 = A1 + 13
            Next

            ' The dashed separator, column header, date and title are written after the item lines
            ' in this layout, each with its own A1 value.
            SSQL = ""
            SSQL = Yasla("-------------------------", 25, "SOL")
            SSQL = SSQL & " " & Yasla("--------", 8, "SAG")
            SSQL = SSQL & " " & Yasla("----------", 10, "SAG")
            T_Satirx = T_Satirx + "1200125" & L2S(A1) & "0010" & SSQL & vbCrLf
            A1 = A1 + 10

            SSQL = ""
            SSQL = Yasla("Urun Adi", 25, "SOL")
            SSQL = SSQL & " " & Yasla("Miktar", 8, "SAG")
            SSQL = SSQL & " " & Yasla("Tutar", 10, "SAG")
            T_Satirx = T_Satirx + "1200125" & L2S(A1) & "0010" & SSQL & vbCrLf
            A1 = A1 + 20

            ' The gap after the date line is 30 and after the title 110, larger than the 10 and 20
            ' steps above.
            T_Satirx = T_Satirx + "1200125" & L2S(A1) & "0010" & "Tarih :" & TARIH() & "     Saat : " & SAAT() & vbCrLf
            A1 = A1 + 30
            T_Satirx = T_Satirx + "1200125" & L2S(A1) & "0010" & "Gün Sonu Raporu" & vbCrLf
            A1 = A1 + 110
            T_Satirx = T_Satirx + "1200125" & L2S(A1) & "0010" & "." & vbCrLf
            ' These trailing lines close the label text; the full text is later passed through
            ' TURK and stored, never written to a port here.
            T_Satirx = T_Satirx & "^01" & vbCrLf
            T_Satirx = T_Satirx & "Q0001" & vbCrLf
            T_Satirx = T_Satirx & "E" & vbCrLf
        End If

        ' The thermal layout writes plain lines in reading order, first the title, then the date
        ' and time, the header, dashes, items and totals, with no position numbers.
        If PRNADI = "Termal Yazıcı" Then

            T_Satirx = ""
            T_Satirx = T_Satirx + "Gün Sonu Raporu" & vbCrLf
            T_Satirx = T_Satirx + "Tarih :" & TARIH() & "     Saat : " & SAAT() & vbCrLf

            SSQL = ""
            SSQL = Yasla("Urun Adi", 25, "SOL")
            SSQL = SSQL & " " & Yasla("Miktar", 8, "SAG")
            SSQL = SSQL & " " & Yasla("Tutar", 10, "SAG")
            T_Satirx = T_Satirx & SSQL & vbCrLf

            SSQL = ""
            SSQL = Yasla("-------------------------", 25, "SOL")
            SSQL = SSQL & " " & Yasla("--------", 8, "SAG")
            SSQL = SSQL & " " & Yasla("----------", 10, "SAG")
            T_Satirx = T_Satirx & SSQL & vbCrLf

            ' Items use the same 25/8/10 column widths as the label layout, so both layouts show
            ' identical item rows.
            For I = 0 To S_Table.Rows.Count - 1
                SSQL = ""
                SSQL = Yasla(NULA(S_Table, I, "a_adi"), 25, "SOL")
                SSQL = SSQL & " " & Yasla(NULA(S_Table, I, "Miktar"), 8, "SAG")
                SSQL = SSQL & " " & Yasla(NULA(S_Table, I, "Tutar"), 10, "SAG")
                T_Satirx = T_Satirx & SSQL & vbCrLf
            Next
            T_Satirx = T_Satirx & "---------------------------------------------" & vbCrLf
            ' Uses the same totals and format as the label layout, so the same edge cases apply:
            ' .00 for zero and an unformatted quantity.
            T_Satirx = T_Satirx & "Tutar :" & Format(A2, "##,###.#0") & "       " & "Miktar :" & A3 & vbCrLf
            T_Satirx = T_Satirx & "." & vbCrLf

        End If

        ' Whichever layout was built goes through TURK with argument 0 before storage, so the
        ' stored text is TURK's output, not the raw string.
        T_Satirx = TURK(T_Satirx, 0)

        Dim NOA5 As String = ""
        ' The id joins KUL.KOD, the date parts, the time parts and the result of sifre_uret(8).
        ' Date and time parts are integers concatenated without padding, so a month of 3 appears
        ' as "3". Two reports in the same second share everything but that last part.
        NOA5 = KUL.KOD & "-" & Now.Year & "-" & Now.Month & "-" & Now.Day & " " & Now.Hour & ":" & Now.Minute & ":" & Now.Second & "-" & sifre_uret(8)

        SSQL = ""
        ' The report travels as a row in the prefixed men_pserver table, the same table the Label7
        ' copy fills from men_pserver.
        SSQL = "INSERT INTO " & KUL.tfrm & "men_pserver (a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum, a_sube, a_masa)"
        SSQL = SSQL & " VALUES "
        SSQL = SSQL & " ( "
        SSQL = SSQL & " '" & NOA5 & "', "
        SSQL = SSQL & " '" & "RAPOR" & "', "
        SSQL = SSQL & " '" & "" & "', "
        ' KUL.KOD is written without quotes, so the a_user column receives it as a number or
        ' expression, unlike the quoted text values.
        SSQL = SSQL & "  " & KUL.KOD & " , "
        SSQL = SSQL & " '" & TR2UK(TARIH()) & "', "
        ' a_saat gets the converted date and the SAAT() time joined by a space, while a_tarih gets
        ' the date alone.
        SSQL = SSQL & " '" & TR2UK(TARIH()) & " " & SAAT() & "', "
        SSQL = SSQL & " '" & "YAZ.BAT" & "', "
        ' Single quotes in the report text are doubled so a product name containing an apostrophe
        ' does not end the SQL string literal early.
        SSQL = SSQL & " '" & Replace(T_Satirx, "'", "''") & "', "
        ' The row is stored with a_komut YAZ.BAT, a_tur RAPOR and a_durum H. Branch and table are
        ' fixed at 1 and the PDA field is empty.
        SSQL = SSQL & " '" & "H" & "', "
        SSQL = SSQL & "  " & 1 & " , "
        SSQL = SSQL & "  " & 1 & "  "
        SSQL = SSQL & " ) "
        SQL_KOS(SSQL, False)
    End Sub

    ''' <summary>
    ''' Opens a new Rapor_restorant2 as an MDI child of F_Ana without the shift check.
    ''' </summary>
    Private Sub A03_02_02_Click(sender As Object, e As EventArgs) Handles A03_02_02.Click
        Dim FRM As New Rapor_restorant2
        FRM.MdiParent = F_Ana
        FRM.Show()
    End Sub
    ''' <summary>
    ''' Same guard as A02_14: when shifts are in use and Vardiya_Kontrol fails, the user is warned
    ''' and no form opens.
    ''' </summary>
    Private Sub A02_15_Click(sender As Object, e As EventArgs) Handles A02_15.Click
        If Vardiya_Kullanim = True Then
            If Vardiya_Kontrol() = False Then
                eyaz.eyazdll4.MKUTU("Vardiya Kaydınız Bulunamadı" & vbCrLf & "Sistem Yöneticinize Başvurun", "T", "Uyarı")
                Exit Sub
            End If
        End If
        ' Like the Gider handler, each click creates and shows a separate STOK_ISLEM_C child
        ' window.
        Dim FRM As New STOK_ISLEM_C
        FRM.MdiParent = F_Ana
        FRM.Show()
    End Sub
    ''' <summary>
    ''' Opens R_Sevkiyat under F_Ana with no confirmation or shift check.
    ''' </summary>
    Private Sub A03_10_Click(sender As Object, e As EventArgs) Handles A03_10.Click
        Dim FRM As New R_Sevkiyat
        FRM.MdiParent = F_Ana
        FRM.Show()
    End Sub
End Class
