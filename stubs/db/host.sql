-- Stand-in for the surrounding accounting program's tables: the part of its schema that ADISYON
-- reads and writes but never creates (company tbl_001_, period tbl_001_01_, global tables), with
-- the columns ADISYON uses, plus the server functions the T-SQL translation relies on.
-- ADISYON's own tables are created by the program itself (src/dbmodul.vb).

-- T-SQL functions and datetime + datetime (SQL Server adds the second value's time since 1900-01-01).
CREATE FUNCTION isnull(anycompatible, anycompatible) RETURNS anycompatible
    LANGUAGE sql IMMUTABLE AS 'SELECT coalesce($1, $2)';
CREATE FUNCTION getdate() RETURNS timestamp(3)
    LANGUAGE sql STABLE AS 'SELECT localtimestamp(3)';
CREATE FUNCTION tarih_arti_saat(timestamp, timestamp) RETURNS timestamp
    LANGUAGE sql IMMUTABLE AS 'SELECT $1 + ($2 - timestamp ''1900-01-01'')';
CREATE OPERATOR + (LEFTARG = timestamp, RIGHTARG = timestamp, FUNCTION = tarih_arti_saat);

-- Branches. ADISYON creates its own columns of this table (a_yazyol comes from its Db_Guncelle);
-- a_cari_id, the branch's own customer account, is the host's.
CREATE TABLE tbl_001_sube (
    a_id               integer NOT NULL PRIMARY KEY,
    a_kod              varchar(10),
    a_adi              varchar(100),
    a_adres1           varchar(100),
    a_adres2           varchar(100),
    a_adres3           varchar(100),
    a_telefon          varchar(50),
    a_vno              varchar(50),
    a_vda              varchar(50),
    a_cari_id          integer
);

-- Program parameters read by Parametre(sube, kod); a_subeid -1 = all branches.
CREATE TABLE tbl_001_parametre (
    a_subeid           integer,
    a_kod              varchar(10),
    a_deger            varchar(250)
);

-- Permission template copied by ANA's "copy company data".
CREATE TABLE tbl_yetki_resto (
    a_userid           integer,
    a_menukod          varchar(250),
    a_menuadi          varchar(250),
    a_yetki            varchar(250),
    a_name             varchar(250)
);

-- The host's tables, with the columns ADISYON uses (ADISYON's code adds its own columns to
-- men_yetki_user).
CREATE TABLE pol_user (
    a_id               integer,
    a_kod              varchar(250),
    a_sifre            varchar(250)
);

CREATE TABLE tbl_001_01_depistbag (
    a_dif_id           integer,
    a_dif_tur          integer,
    a_dtf_id           integer,
    a_dtf_tur          integer
);

CREATE TABLE tbl_001_01_depistdet (
    a_cdate            timestamp(0),
    a_ctime            timestamp(0),
    a_cuser            integer,
    a_fiyat            double precision,
    a_hesmik           double precision,
    a_id               integer,
    a_kapamik          double precision,
    a_mdate            timestamp(0),
    a_miktar           double precision,
    a_mtime            timestamp(0),
    a_muser            integer,
    a_pdasevk          integer,
    a_sack             varchar(250),
    a_sbrm             varchar(250),
    a_sbrmcrp          double precision,
    a_sbrmfiy          double precision,
    a_sbrmmik          double precision,
    a_sira             integer,
    a_stok_id          integer,
    a_tutar            double precision
);

CREATE TABLE tbl_001_01_depistmas (
    a_ack              varchar(250),
    a_bno              varchar(250),
    a_cdate            timestamp(0),
    a_cdepo_id         integer,
    a_ctime            timestamp(0),
    a_cuser            integer,
    a_gdepo_id         integer,
    a_id               integer,
    a_kod              varchar(250),
    a_kulonay          integer,
    a_mdate            timestamp(0),
    a_mtime            timestamp(0),
    a_muser            integer,
    a_starih           timestamp(0),
    a_statu            integer,
    a_sube_id          integer,
    a_tarih            timestamp(0),
    a_tutar            double precision,
    a_yononay          integer
);

CREATE TABLE tbl_001_01_faturakapat (
    a_ack              varchar(250),
    a_cihazid          integer,
    a_cstur            varchar(250),
    a_eid              integer,
    a_etur             integer,
    a_evrak            varchar(250),
    a_fid              integer,
    a_fid1             integer,
    a_ftur             integer,
    a_masterid         integer,
    a_refid            integer,
    a_sira             integer,
    a_tarih            timestamp(0),
    a_tutar            double precision
);

-- Document types; a_sayac is the counter behind TSAY.MAX_FIS_*.
CREATE TABLE tbl_001_01_maxid (
    a_adi              varchar(250),
    a_gc               varchar(250),
    a_id               integer,
    a_kod              varchar(250),
    a_tur              varchar(250),
    a_sayac            integer
);

CREATE TABLE tbl_001_01_nakitgc (
    a_ack              varchar(250),
    a_banka_id         integer,
    a_belgeno          varchar(250),
    a_bloke            integer,
    a_cari_id          integer,
    a_cdate            timestamp(0),
    a_cka              integer,
    a_ckasa_id         integer,
    a_ctime            timestamp(0),
    a_cuser            integer,
    a_did              integer,
    a_dkur             double precision,
    a_dtut             double precision,
    a_gc               varchar(250),
    a_hplan_id         integer,
    a_id               integer,
    a_islemno          varchar(250),
    a_kasa_id          integer,
    a_kkt_komy         double precision,
    a_kkt_mas          integer,
    a_masmer           integer,
    a_masyer           integer,
    a_mdate            timestamp(0),
    a_mebla            double precision,
    a_mtime            timestamp(0),
    a_muser            integer,
    a_odenen           double precision,
    a_odid             integer,
    a_odyer            integer,
    a_personel_id      integer,
    a_ref_id           integer,
    a_sube_id          integer,
    a_taksay           integer,
    a_tarih            timestamp(0),
    a_tektal           integer,
    a_tip              varchar(10),
    a_ttarih           timestamp(0),
    a_tur              integer,
    a_var_id           integer,
    a_vtarih           timestamp(0),
    a_yer              varchar(250),
    a_yerid            integer,
    a_yertur           integer,
    mf_tur             integer,
    mf_id              integer,
    mft_tur            integer,
    mft_id             integer
);

CREATE TABLE tbl_001_01_nots (
    a_id               integer,
    a_not              varchar(250),
    a_tur              integer,
    a_uyar             integer
);

CREATE TABLE tbl_001_01_stkcdet (
    a_ack              varchar(250),
    a_ambar_id         integer,
    a_atar             timestamp(0),
    a_bloke            integer,
    a_brmfiy           double precision,
    a_cari_id          integer,
    a_did              integer,
    a_dkur             double precision,
    a_dtut             double precision,
    a_durum            varchar(250),
    a_fateh            integer,
    a_fatfiyat         double precision,
    a_fatid            integer,
    a_fattur           integer,
    a_gsisko           double precision,
    a_gsiskt           double precision,
    a_id               integer,
    a_indirim          double precision,
    a_isk              double precision,
    a_isk1             double precision,
    a_isk2             double precision,
    a_isk3             double precision,
    a_isk4             double precision,
    a_isk5             double precision,
    a_isktut           double precision,
    a_kdv              double precision,
    a_kdvtut           double precision,
    a_kesin            integer,
    a_masmer           integer,
    a_masraf           double precision,
    a_masyer           integer,
    a_mik              double precision,
    a_oivt             double precision,
    a_oivy             double precision,
    a_otv              double precision,
    a_otvtut           double precision,
    a_perid            integer,
    a_sbrm             varchar(250),
    a_sbrmcrp          double precision,
    a_sbrmfiy          double precision,
    a_sbrmmik          double precision,
    a_sira             integer,
    a_stok_id          integer,
    a_sube_id          integer,
    a_tarih            timestamp(0),
    a_tur              integer,
    a_tutar            double precision
);

CREATE TABLE tbl_001_01_stkcmas (
    a_ack              varchar(250),
    a_adresid          integer,
    a_ambar_id         integer,
    a_bloke            integer,
    a_bno              varchar(250),
    a_cari_id          integer,
    a_cdate            timestamp(0),
    a_ciktur           integer,
    a_ctime            timestamp(0),
    a_cuser            integer,
    a_did              integer,
    a_dkatur           integer,
    a_dkayer           integer,
    a_dkur             double precision,
    a_dtaksay          integer,
    a_dtut             double precision,
    a_fadres1          varchar(250),
    a_fadres2          varchar(250),
    a_fattur           integer,
    a_fcari            varchar(250),
    a_fvda             varchar(250),
    a_fvno             varchar(250),
    a_giskonto         double precision,
    a_harpuan          double precision,
    a_id               integer,
    a_indirtop         double precision,
    a_irsaliye         varchar(250),
    a_irsaliyetar      timestamp(0),
    a_isktop           double precision,
    a_ka               varchar(250),
    a_kalisktop        double precision,
    a_katur            integer,
    a_kayer            integer,
    a_kdvtevora        double precision,
    a_kdvtevtut        double precision,
    a_kdvtop           double precision,
    a_kdvyuv           varchar(250),
    a_kesin            integer,
    a_kod              varchar(250),
    a_komtut           double precision,
    a_masraftop        double precision,
    a_mdate            timestamp(0),
    a_mtime            timestamp(0),
    a_muser            integer,
    a_oivt             double precision,
    a_oplan_id         integer,
    a_otvtop           double precision,
    a_personel         integer,
    a_sipno            varchar(250),
    a_sube_id          integer,
    a_taksay           integer,
    a_tarih            timestamp(0),
    a_tur              integer,
    a_tuttop           double precision,
    a_vadetarihi       timestamp(0),
    a_var_id           integer,
    a_yer              varchar(250),
    a_yerid            integer,
    a_yertur           integer
);

CREATE TABLE tbl_001_01_stkhdet (
    a_ack              varchar(250),
    a_ambar_id         integer,
    a_atar             timestamp(0),
    a_bloke            integer,
    a_brmfiy           double precision,
    a_cari_id          integer,
    a_did              integer,
    a_dkur             double precision,
    a_dtut             double precision,
    a_durum            varchar(250),
    a_fatid            integer,
    a_fattur           integer,
    a_gc               varchar(250),
    a_id               integer,
    a_isk              double precision,
    a_isk1             double precision,
    a_isk2             double precision,
    a_isk3             double precision,
    a_isk4             double precision,
    a_isk5             double precision,
    a_isktut           double precision,
    a_kdv              double precision,
    a_kdvtut           double precision,
    a_kesin            integer,
    a_masmer           integer,
    a_masyer           integer,
    a_mik              double precision,
    a_otv              double precision,
    a_otvtut           double precision,
    a_perid            integer,
    a_sbrm             varchar(250),
    a_sbrmcrp          double precision,
    a_sbrmfiy          double precision,
    a_sbrmmik          double precision,
    a_sira             integer,
    a_stok_id          integer,
    a_sube_id          integer,
    a_tarih            timestamp(0),
    a_tur              integer,
    a_tutar            double precision
);

CREATE TABLE tbl_001_01_stkhmas (
    a_ack              varchar(250),
    a_ambar_id         integer,
    a_bloke            integer,
    a_bno              varchar(250),
    a_cari_id          integer,
    a_cdate            timestamp(0),
    a_ctime            timestamp(0),
    a_cuser            integer,
    a_dkatur           integer,
    a_dkayer           integer,
    a_dtaksay          integer,
    a_fadres1          varchar(250),
    a_fadres2          varchar(250),
    a_fattur           integer,
    a_fcari            varchar(250),
    a_fvda             varchar(250),
    a_fvno             varchar(250),
    a_gc               varchar(250),
    a_giskonto         double precision,
    a_harpuan          double precision,
    a_id               integer,
    a_irsaliye         varchar(250),
    a_irsaliyetar      timestamp(0),
    a_isktop           double precision,
    a_ka               varchar(250),
    a_katur            integer,
    a_kayer            integer,
    a_kdvtevora        double precision,
    a_kdvtevtut        double precision,
    a_kdvtop           double precision,
    a_kesin            integer,
    a_kod              varchar(250),
    a_mdate            timestamp(0),
    a_mtime            timestamp(0),
    a_muser            integer,
    a_oplan_id         integer,
    a_otvtop           double precision,
    a_personel         integer,
    a_sube_id          integer,
    a_taksay           integer,
    a_tarih            timestamp(0),
    a_tur              integer,
    a_tuttop           double precision,
    a_vadetarihi       timestamp(0),
    a_var_id           integer,
    a_yer              varchar(250),
    a_yerid            integer,
    a_yertur           integer
);

CREATE TABLE tbl_001_01_uagacdet (
    a_brmfiy           double precision,
    a_id               integer,
    a_mik              double precision,
    a_stok_id          integer,
    a_tur              integer
);

CREATE TABLE tbl_001_01_uagacmas (
    a_adet             double precision,
    a_cari_id          integer,
    a_id               integer,
    a_kod              varchar(250),
    a_sipadi           varchar(250),
    a_tur              integer
);

CREATE TABLE tbl_001_01_uagacsube (
    a_id               integer,
    a_otouret          integer,
    a_subeid           integer,
    a_tur              integer
);

CREATE TABLE tbl_001_01_uretimgc (
    a_ack              varchar(250),
    a_banka_id         integer,
    a_belgeno          varchar(250),
    a_cari_id          integer,
    a_cdate            timestamp(0),
    a_ctime            timestamp(0),
    a_cuser            integer,
    a_gc               varchar(250),
    a_id               integer,
    a_islemno          varchar(250),
    a_kasa_id          integer,
    a_mdate            timestamp(0),
    a_mebla            double precision,
    a_mtime            timestamp(0),
    a_muser            integer,
    a_ref_id           integer,
    a_tarih            timestamp(0),
    a_tur              integer,
    a_yer              varchar(250),
    a_yerid            integer
);

CREATE TABLE tbl_001_ambar (
    a_adi              varchar(250),
    a_id               integer,
    a_kod              integer,
    a_subeid           integer
);

CREATE TABLE tbl_001_banka (
    a_abakiye          double precision,
    a_adi              varchar(250),
    a_bakiye           double precision,
    a_bakiyetur        varchar(250),
    a_bbakiye          double precision,
    a_hesgun           integer,
    a_id               integer,
    a_kod              varchar(250),
    a_serkdv           double precision,
    a_takor            double precision,
    a_tekor            double precision
);

CREATE TABLE tbl_001_bankatakor (
    a_bankaid          integer,
    a_oran             double precision,
    a_taksay           integer
);

CREATE TABLE tbl_001_bordro (
    a_cariid           integer,
    a_id               integer,
    a_tur              varchar(250)
);

CREATE TABLE tbl_001_bordrodetay (
    a_durum            varchar(250),
    a_masterid         integer,
    a_tur              varchar(250),
    a_tutar            double precision
);

CREATE TABLE tbl_001_cari (
    a_aadi             varchar(250),
    a_abakiye          double precision,
    a_ack              varchar(250),
    a_ack2             varchar(250),
    a_adi              varchar(250),
    a_akpas            integer,
    a_aon              double precision,
    a_aonk             double precision,
    a_ayvadeor         double precision,
    a_bakiye           double precision,
    a_bakiyetur        varchar(250),
    a_barkod           varchar(250),
    a_bbakiye          double precision,
    a_bloke            integer,
    a_cadi             varchar(250),
    a_cdate            timestamp(0),
    a_ckod             varchar(250),
    a_ctime            timestamp(0),
    a_cuser            integer,
    a_dalacak          double precision,
    a_dalacakvadetar   timestamp(0),
    a_dborc            double precision,
    a_dborcvadetar     timestamp(0),
    a_fadres1          varchar(250),
    a_fadres2          varchar(250),
    a_fadres3          varchar(250),
    a_femail           varchar(250),
    a_ffax             varchar(250),
    a_fgsm             varchar(250),
    a_fgsm2            varchar(250),
    a_fistel1          varchar(250),
    a_fistel2          varchar(250),
    a_fpkod            varchar(250),
    a_fsehir           varchar(250),
    a_ftel             varchar(250),
    a_fulke            varchar(250),
    a_fweb             varchar(250),
    a_grup1            varchar(250),
    a_grup2            varchar(250),
    a_grup3            varchar(250),
    a_hgrp             varchar(250),
    a_hpid             integer,
    a_hpidsat          integer,
    a_htur             varchar(250),
    a_id               integer,
    a_ilgili           varchar(250),
    a_iskmeb           double precision,
    a_iskoran          double precision,
    a_issicaltar       timestamp(0),
    a_issicno          varchar(250),
    a_kef1_adi         varchar(250),
    a_kef1_adr1        varchar(250),
    a_kef1_adr2        varchar(250),
    a_kef1_adr3        varchar(250),
    a_kef1_ana         varchar(250),
    a_kef1_baba        varchar(250),
    a_kef1_dtar        timestamp(0),
    a_kef1_dyer        varchar(250),
    a_kef1_gsm         varchar(250),
    a_kef1_tck         varchar(250),
    a_kef1_tlf         varchar(250),
    a_kef2_adi         varchar(250),
    a_kef2_adr1        varchar(250),
    a_kef2_adr2        varchar(250),
    a_kef2_adr3        varchar(250),
    a_kef2_ana         varchar(250),
    a_kef2_baba        varchar(250),
    a_kef2_dtar        timestamp(0),
    a_kef2_dyer        varchar(250),
    a_kef2_gsm         varchar(250),
    a_kef2_tck         varchar(250),
    a_kef2_tlf         varchar(250),
    a_kod              varchar(250),
    a_mdate            timestamp(0),
    a_mtime            timestamp(0),
    a_muser            integer,
    a_ogrup1           varchar(250),
    a_ogrup2           varchar(250),
    a_ogrup3           varchar(250),
    a_ogrup4           varchar(250),
    a_perid            integer,
    a_puan             double precision,
    a_resim            varchar(250),
    a_risk             double precision,
    a_risklim          double precision,
    a_sadres1          varchar(250),
    a_sadres2          varchar(250),
    a_sadres3          varchar(250),
    a_semail           varchar(250),
    a_seviye           integer,
    a_sevnot           varchar(250),
    a_sfax             varchar(250),
    a_sgsm             varchar(250),
    a_son              double precision,
    a_sonk             double precision,
    a_spkod            varchar(250),
    a_ssehir           varchar(250),
    a_stel             varchar(250),
    a_sulke            varchar(250),
    a_sweb             varchar(250),
    a_unvan1           varchar(250),
    a_unvan2           varchar(250),
    a_vd               varchar(250),
    a_vguna            varchar(250),
    a_vguns            varchar(250),
    a_vn               varchar(250)
);

CREATE TABLE tbl_001_caribarkod (
    a_ack              varchar(250),
    a_barkod           varchar(250),
    a_id               integer
);

CREATE TABLE tbl_001_carihg (
    a_adi              varchar(250)
);

CREATE TABLE tbl_001_cariht (
    a_adi              varchar(250)
);

CREATE TABLE tbl_001_fisdizmas (
    a_aciklama         varchar(250),
    a_kid              integer,
    a_ondeger          text,
    a_sql              text,
    a_tur              integer,
    a_yazdosya         varchar(250)
);

CREATE TABLE tbl_001_flisted (
    a_afiyat           double precision,
    a_fid              integer,
    a_sfiyat           double precision,
    a_sid              integer
);

CREATE TABLE tbl_001_flistem (
    a_aktif            varchar(250),
    a_bastar           timestamp(0),
    a_bittar           timestamp(0),
    a_id               integer,
    a_subeid           integer
);

CREATE TABLE tbl_001_kasa (
    a_abakiye          double precision,
    a_adi              varchar(250),
    a_bakiye           double precision,
    a_bakiyetur        varchar(250),
    a_bbakiye          double precision,
    a_id               integer,
    a_kod              varchar(250)
);

CREATE TABLE tbl_001_men_telefon (
    a_anahtar          varchar(250),
    a_durum            varchar(50),
    a_hat              varchar(10),
    a_saat             timestamp(0),
    a_tarih            timestamp(0),
    a_tarsa            timestamp(0),
    a_telefon          varchar(250)
);

CREATE TABLE tbl_001_men_yetki_resto (
    a_menuadi          varchar(250),
    a_menukod          varchar(250),
    a_name             varchar(250),
    a_userid           integer,
    a_yetki            varchar(250)
);

CREATE TABLE tbl_001_men_yetki_user (
    a_acikhesap        varchar(250),
    a_adiyaz           varchar(250),
    a_bedelsiz         varchar(250),
    a_caller           varchar(250),
    a_ikram            varchar(250),
    a_iptal            varchar(250),
    a_mikdegis         varchar(250),
    a_mutyaz           varchar(250),
    a_tutkap           varchar(250),
    a_urukap           varchar(250),
    a_userid           integer
);

CREATE TABLE tbl_001_odetur (
    a_adi              varchar(250),
    a_id               integer
);

CREATE TABLE tbl_001_otl_gunsonu (
    a_id               integer,
    a_tarih            timestamp(0),
    a_yapildi          boolean
);

CREATE TABLE tbl_001_otl_hizdet (
    a_aciklama         varchar(250),
    a_cdate            timestamp(0),
    a_cuser            integer,
    a_depid            integer,
    a_dovid            integer,
    a_dovkur           double precision,
    a_dovtut           double precision,
    a_fiyat            double precision,
    a_ggid             integer,
    a_hizid            integer,
    a_islrezid         integer,
    a_mdate            timestamp(0),
    a_miktar           double precision,
    a_modid            integer,
    a_muser            integer,
    a_odemeid          integer,
    a_rezid            integer,
    a_saat             timestamp(0),
    a_tarih            timestamp(0),
    a_tutar            double precision
);

CREATE TABLE tbl_001_otl_hizmet (
    a_ggid             integer,
    a_id               integer,
    a_tsetid           integer
);

CREATE TABLE tbl_001_otl_katlat (
    a_adi              varchar(250),
    a_id               integer
);

CREATE TABLE tbl_001_otl_musteri (
    a_adi              varchar(250),
    a_id               integer,
    a_soyadi           varchar(250),
    a_tckimlik         varchar(250)
);

CREATE TABLE tbl_001_otl_odalar (
    a_adi              varchar(250),
    a_id               integer,
    a_katid            integer,
    a_kod              varchar(250),
    a_turid            integer
);

CREATE TABLE tbl_001_otl_odatur (
    a_adi              varchar(250),
    a_id               integer
);

CREATE TABLE tbl_001_otl_rezervasyon (
    a_id               integer,
    a_musid            integer,
    a_odaid            integer,
    a_rezdrmid         integer
);

CREATE TABLE tbl_001_otl_subedep (
    a_departman_id     integer,
    a_sube_id          integer
);

CREATE TABLE tbl_001_psis (
    a_durum            varchar(250),
    a_puan             double precision,
    a_puanyer          varchar(250),
    a_ytl              double precision
);

CREATE TABLE tbl_001_puan (
    a_fattip           varchar(250),
    a_odetur           integer,
    a_puan             double precision,
    a_stokid           integer
);

CREATE TABLE tbl_001_puancari (
    a_cid              integer,
    a_fatid            integer,
    a_fatodtur         integer,
    a_fattar           timestamp(0),
    a_fattur           integer,
    a_fattutar         double precision,
    a_hpuan            double precision,
    a_hytl             double precision,
    a_kpuan            double precision,
    a_kytl             double precision,
    a_sira             integer,
    a_tip              integer
);

CREATE TABLE tbl_001_stok (
    a_1birim           varchar(250),
    a_1brmbar          varchar(250),
    a_1brmcar          double precision,
    a_1brmfiy          double precision,
    a_1brmkurid        integer,
    a_2birim           varchar(250),
    a_2brmbar          varchar(250),
    a_2brmcar          double precision,
    a_2brmfiy          double precision,
    a_2brmkurid        integer,
    a_aadi             varchar(250),
    a_acik             integer,
    a_adi              varchar(250),
    a_afiyat           double precision,
    a_afkurid          integer,
    a_afliste          varchar(250),
    a_aisk             double precision,
    a_akpas            integer,
    a_alkdvor          double precision,
    a_aon              double precision,
    a_barkod           varchar(250),
    a_bartip           varchar(250),
    a_birim            varchar(250),
    a_bloke            integer,
    a_bresim           varchar(250),
    a_cdate            timestamp(0),
    a_cikan            double precision,
    a_ctime            timestamp(0),
    a_cuser            integer,
    a_eadi             varchar(250),
    a_ekod             varchar(250),
    a_fcarp            double precision,
    a_flkul            varchar(250),
    a_giren            double precision,
    a_grup1            varchar(250),
    a_grup2            varchar(250),
    a_grup3            varchar(250),
    a_grup4            varchar(250),
    a_grup5            varchar(250),
    a_grup6            varchar(250),
    a_id               integer,
    a_intpfiyat        double precision,
    a_intvfiyat        double precision,
    a_kalan            double precision,
    a_kdvdh            integer,
    a_kod              varchar(250),
    a_kresim           varchar(250),
    a_mailkgilkc       double precision,
    a_mailkgilkctar    timestamp(0),
    a_malim            double precision,
    a_malim_iade       double precision,
    a_malim_indirim    double precision,
    a_marka            varchar(250),
    a_masongilkc       double precision,
    a_masongilkctar    timestamp(0),
    a_mauretim         double precision,
    a_mauretimtar      timestamp(0),
    a_mayuragort       double precision,
    a_mayuragorttar    timestamp(0),
    a_mdate            timestamp(0),
    a_mdiger_cikis     double precision,
    a_mdiger_giris     double precision,
    a_mfire            double precision,
    a_model            varchar(250),
    a_msarf            double precision,
    a_msatis           double precision,
    a_msatis_iade      double precision,
    a_msatis_indirim   double precision,
    a_mtime            timestamp(0),
    a_muretim_giris    double precision,
    a_muser            integer,
    a_ofiyat1          double precision,
    a_ofiyat2          double precision,
    a_ofiyat3          double precision,
    a_ofiyat4          double precision,
    a_ofiyat5          double precision,
    a_ofiyat6          double precision,
    a_ofkurid1         varchar(250),
    a_ofkurid2         varchar(250),
    a_ofkurid3         varchar(250),
    a_ofkurid4         varchar(250),
    a_ofkurid5         varchar(250),
    a_ofkurid6         varchar(250),
    a_oivy             double precision,
    a_okod             varchar(250),
    a_otvid            integer,
    a_pesfkurid        integer,
    a_puan             double precision,
    a_raf              varchar(250),
    a_resim            varchar(250),
    a_sakdvor          double precision,
    a_selo             integer,
    a_sfiyat           double precision,
    a_sfkurid          integer,
    a_sfliste          varchar(250),
    a_sisk             double precision,
    a_son              double precision,
    a_tplu             integer,
    a_tur              varchar(250),
    a_vadfkurid        integer,
    a_xagir            double precision,
    a_xboy             double precision,
    a_xen              double precision,
    a_xrenk            varchar(250),
    a_xursur           varchar(250),
    a_xyuk             double precision,
    a_yayinevi         integer,
    a_yazar            integer,
    a_ykasa            integer
);

CREATE TABLE tbl_001_stokdeg (
    a_ambid            integer,
    a_cikan            double precision,
    a_giren            double precision,
    a_id               integer,
    a_kalan            double precision,
    a_maxstok          double precision,
    a_minstok          double precision,
    a_onem             integer
);

CREATE TABLE tbl_001_stoktur (
    a_adi              varchar(250),
    a_id               integer,
    a_kod              varchar(250),
    a_renk             integer,
    a_uyar             integer
);

CREATE TABLE tbl_001_sube_kul (
    a_subeid           integer,
    a_userid           integer
);

CREATE TABLE tbl_001_vardiya (
    a_atarih           timestamp(0),
    a_durum            varchar(250),
    a_id               integer,
    a_ktarih           timestamp(0),
    a_uid              integer
);

CREATE TABLE tbl_001_yayinevi (
    a_adi              varchar(250),
    a_id               integer,
    a_kod              varchar(250)
);

CREATE TABLE tbl_001_yazar (
    a_adi              varchar(250),
    a_id               integer,
    a_kod              varchar(250)
);

CREATE TABLE tbl_dbver (
    a_modul            varchar(50) PRIMARY KEY,
    a_nosu             integer
);

CREATE TABLE tbl_dovkur (
    a_did              integer,
    a_mbalis           double precision,
    a_mbsatis          double precision,
    a_spalis           double precision,
    a_spsatis          double precision,
    a_tarih            timestamp(0),
    a_x1alis           double precision,
    a_x1satis          double precision,
    a_x2alis           double precision,
    a_x2satis          double precision
);

-- The accounting program's print form of invoice lines, read by the invoice print (joined on a_gc,
-- a_tur, a_id): the lines of tbl_001_01_stkhdet, unit price and amount including VAT. An invoice (10)
-- made from a bill has its VAT inside the line (the invoice stand-in stores it so); the lines of
-- other documents get it on top. The form's address, waybill, slot and VAT-breakdown fields have no
-- source here and stay empty.
CREATE VIEW tbl_fatklm AS SELECT
    a_gc, a_tur, a_id, a_sira, a_stok_id, a_ambar_id, a_mik, a_kdv, a_kdvtut,
    CASE WHEN a_tur = 10 THEN a_brmfiy ELSE a_brmfiy * (100 + a_kdv) / 100 END AS a_brmfiy,
    CASE WHEN a_tur = 10 THEN a_tutar ELSE a_tutar + a_kdvtut END AS a_tutar,
    a_isk, a_isk1, a_isk2, a_isk3, a_isk4, a_isk5, a_isktut, a_ack, a_durum, a_atar,
    a_sbrm, a_sbrmcrp, a_sbrmmik, a_sbrmfiy, a_otv AS a_otvy, a_otvtut AS a_otvt, a_brmfiy AS a_fatfiyat,
    NULL::double precision AS a_oivy, NULL::double precision AS a_oivt, NULL::double precision AS a_aratoplam,
    NULL::integer AS a_ko1, NULL::integer AS a_ko2, NULL::integer AS a_ko3, NULL::integer AS a_ko4, NULL::integer AS a_ko5,
    NULL::double precision AS a_km1, NULL::double precision AS a_km2, NULL::double precision AS a_km3, NULL::double precision AS a_km4, NULL::double precision AS a_km5,
    NULL::double precision AS a_kt1, NULL::double precision AS a_kt2, NULL::double precision AS a_kt3, NULL::double precision AS a_kt4, NULL::double precision AS a_kt5,
    NULL::integer AS a_slot1, NULL::integer AS a_slot2, NULL::integer AS a_slot3, NULL::integer AS a_slot4, NULL::integer AS a_slot5,
    NULL::varchar(250) AS a_irsaliyeler, NULL::varchar(250) AS a_irsaliyeler1, NULL::varchar(250) AS a_irsaliyeler2,
    NULL::varchar(250) AS a_irsaliyeler3, NULL::varchar(250) AS a_irsaliyeler4,
    NULL::varchar(250) AS a_adr_adi, NULL::varchar(250) AS a_adr_adres1, NULL::varchar(250) AS a_adr_adres2,
    NULL::varchar(250) AS a_adr_adres3, NULL::varchar(250) AS a_adr_email, NULL::varchar(250) AS a_adr_fax,
    NULL::varchar(250) AS a_adr_gsm, NULL::varchar(250) AS a_adr_pkod, NULL::varchar(250) AS a_adr_sehir,
    NULL::varchar(250) AS a_adr_tel, NULL::varchar(250) AS a_adr_ulke, NULL::varchar(250) AS a_adr_ulkes,
    NULL::varchar(250) AS a_adr_vdaire, NULL::varchar(250) AS a_adr_vnosu, NULL::varchar(250) AS a_adr_web
FROM tbl_001_01_stkhdet;

CREATE TABLE tbl_sevk_statu (
    a_adi              varchar(250),
    a_id               integer
);

CREATE TABLE tbl_user (
    a_adi              varchar(250),
    a_grpid            integer,
    a_id               integer,
    a_kod              varchar(250),
    a_perid            integer
);

CREATE TABLE tbl_user_grp (
    a_id               integer,
    a_tur              integer
);

CREATE TABLE tbl_userfrm (
    a_bankaid          integer,
    a_bbkod            integer,
    a_depoid           integer,
    a_firma            integer,
    a_kasaid           integer,
    a_userid           integer
);

-- One user (a_id 1, the administrator), one branch, the document types the program numbers.
INSERT INTO pol_user (a_id, a_kod, a_sifre) VALUES (1, '1', '');
INSERT INTO tbl_user (a_id, a_kod, a_adi, a_grpid, a_perid) VALUES (1, '1', 'Yönetici', 1, 0);
INSERT INTO tbl_user_grp (a_id, a_tur) VALUES (1, 1);
INSERT INTO tbl_userfrm (a_userid, a_firma, a_kasaid, a_bankaid, a_depoid, a_bbkod) VALUES (1, 1, 1, 1, 1, 0);
INSERT INTO tbl_001_sube (a_id, a_kod, a_adi) VALUES (1, '1', 'Merkez');
-- The walk-in customer, whom the payment screens bill when no customer is chosen.
INSERT INTO tbl_001_cari (a_id, a_kod, a_adi) VALUES (1, '1', 'Perakende');
INSERT INTO tbl_001_sube_kul (a_subeid, a_userid) VALUES (1, 1);
INSERT INTO tbl_001_kasa (a_id, a_kod, a_adi) VALUES (1, '1', 'Merkez Kasa');
INSERT INTO tbl_001_banka (a_id, a_kod, a_adi) VALUES (1, '1', 'Banka');
INSERT INTO tbl_001_ambar (a_id, a_kod, a_adi, a_subeid) VALUES (1, '1', 'Merkez Depo', 1);
-- Payment types of the split payment (tahsilat ComboBox9).
INSERT INTO tbl_001_odetur (a_id, a_adi) VALUES (1, 'NAKİT'), (2, 'KREDİ KARTI TEK'), (3, 'KREDİ KARTI TAKSİT'), (4, 'PUAN İLE ÖDEME');
INSERT INTO tbl_001_01_maxid (a_id, a_tur, a_kod, a_adi, a_gc, a_sayac) VALUES
    (10, 'FAT', '10', 'Satış Faturası', 'C', 0),
    (70, 'FAT', '70', 'Perakende Satış Fişi', 'C', 0),
    (23, 'CARI', '23', 'Cari Hesap Fişi', '', 0),
    (29, 'KASA', '29', 'Kasa Tahsil Fişi', 'G', 0),
    (30, 'KASA', '30', 'Kasa Tediye Fişi', 'C', 0),
    (51, 'STOK', '51', 'Üretimden Giriş Fişi', 'G', 0),
    (52, 'STOK', '52', 'Sarf Fişi', 'C', 0),
    (64, 'URET', '64', 'Üretim Fişi', 'G', 0),
    (65, 'BANKA', '65', 'Kredi Kartı Tahsilatı', 'G', 0),
    (66, 'BANKA', '66', 'Kredi Kartı Komisyonu', 'C', 0),
    (50, 'STOK', '50', 'Depo Transfer Fişi', 'C', 0),
    (89, 'DIST', '89', 'Depo Transfer İstek Fişi', '', 0);
-- Shipment state of a transfer request (depistmas.a_statu; a new request has 0).
INSERT INTO tbl_sevk_statu (a_id, a_adi) VALUES (0, 'Bekliyor');

-- Current-account movements (TERS_ISLEM).
CREATE TABLE tbl_001_01_carihar (
    a_tur              integer,
    a_id               integer,
    a_cari_id          integer,
    a_islemno          varchar(250),
    a_belgeno          varchar(250),
    a_ref_id           integer,
    a_tarih            timestamp(0),
    a_vtarih           timestamp(0),
    a_ack              varchar(250),
    a_mebla            double precision,
    a_yer              varchar(250),
    a_yerid            integer,
    a_yertur           integer,
    a_tip              varchar(250),
    a_cuser            integer,
    a_cdate            timestamp(0),
    a_ctime            timestamp(0),
    a_muser            integer,
    a_mdate            timestamp(0),
    a_mtime            timestamp(0)
);
