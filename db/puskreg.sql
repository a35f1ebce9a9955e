-- Starter gear and enclosure database (<full_path_folder>PuskReg\bd_puskreg.mdb)
CREATE TABLE power (power DOUBLE);
CREATE TABLE table_pp (power DOUBLE, tip_predl TEXT, napr_pit TEXT, napr_upr TEXT, tip_koordin TEXT, tip_kontaktora TEXT,
  art_av_25 TEXT, art_av_25_str TEXT, art_av_36 TEXT, art_av_36_str TEXT, art_av_50 TEXT, art_av_50_str TEXT, art_av_70 TEXT,
  art_av_70_str TEXT, art_tepl_rele TEXT, art_kontakt_avar_otkl TEXT, art_kontakt_poloj_av TEXT, art_set_kontaktor TEXT,
  art_dop_kontakt TEXT, art_revers_blok TEXT);
CREATE TABLE table_upp (power DOUBLE, tip_predl TEXT, tip_koordin TEXT, tip_puska TEXT, tip_upp TEXT, article TEXT,
  art_av_25 TEXT, art_av_36 TEXT, art_av_50 TEXT, art_av_70 TEXT, art_kontakt_avar_otkl TEXT, art_kontakt_poloj_av TEXT,
  art_set_kontaktor TEXT, art_baypas TEXT, art_dop_kontakt TEXT, article_blok_rev TEXT);
CREATE TABLE table_fc (power DOUBLE, tip_predl TEXT, tip_koordin TEXT, napr_pit TEXT, napr_upr TEXT, tip_fc TEXT, article TEXT,
  art_av_25 TEXT, art_av_36 TEXT, art_av_50 TEXT, art_av_70 TEXT, art_kontakt_avar_otkl TEXT, art_kontakt_poloj_av TEXT,
  art_set_kontaktor TEXT, art_dop_kontakt TEXT, art_set_drossel TEXT, art_drossel_dvig TEXT, art_kontaktor_dvig TEXT,
  art_tormoz_sopr TEXT);
CREATE TABLE fans (rashod INT, razmer TEXT, fan TEXT, reshetka TEXT);
CREATE TABLE terminal (power DOUBLE, article TEXT, article_fix TEXT, article_mark TEXT, article_krishka TEXT);
CREATE TABLE attributes (attribute_name TEXT, attribute_value TEXT);
CREATE TABLE enclosures_series (series TEXT, tip TEXT, supplier TEXT, soedinenie_v_ryad BOOLEAN);
CREATE TABLE enclosures_sizes (ID INTEGER PRIMARY KEY, series TEXT, height INT, width INT, depth INT, door INT);
CREATE TABLE enclosures_data_napolniy (ID_sizes INTEGER, v_sbore_shkaf_prozr_dver_s_platoy TEXT, v_sbore_shkaf_splosh_dver_s_platoy TEXT,
  v_sbore_shkaf_prozr_dver_bez_plati TEXT, v_sbore_shkaf_splosh_dver_bez_plati TEXT, chastyami_dno_krisha TEXT,
  chastyami_vert_stoiki TEXT, chastyami_vert_stoiki_dno_krisha TEXT, chastyami_zad_panel TEXT, chastyami_bok_paneli TEXT,
  chastyami_mont_plata TEXT, chastyami_prozr_dver TEXT, chastyami_splosh_dver TEXT, montaj_plata TEXT, bok_paneli TEXT,
  razdelit_panel TEXT, naves TEXT, zamok1 TEXT, zamok2 TEXT, zamok3 TEXT, cokol_pered_100 TEXT, cokol_bok_100 TEXT,
  cokol_pered_i_bok_100 TEXT, cokol_pered_200 TEXT, cokol_bok_200 TEXT, cokol_pered_i_bok_200 TEXT, plata_kab_vvod_1 TEXT,
  plata_kab_vvod_1_kolvo INT, plata_kab_vvod_2 TEXT, plata_kab_vvod_3 TEXT, plata_kab_vvod_shet_upl TEXT,
  plata_kab_vvod_shet_upl_kolvo INT, panel_kab_vvod TEXT, panel_kab_vvod_germo1 TEXT, panel_kab_vvod_germo2 TEXT,
  panel_kab_vvod_germo3 TEXT, soed_shkaf_standart TEXT, soed_shkaf_fast TEXT, rim_bolt TEXT, ogranich_dver_prozr TEXT,
  ogranich_dver_splosh TEXT, karman TEXT, dver_vikl TEXT, poper_reik_1 TEXT, poper_reik_2 TEXT, poper_reik_3 TEXT,
  poper_reik_dver TEXT);
CREATE TABLE enclosures_data_navesnoy (ID_sizes INTEGER, shkaf_prozr_dver_s_platoy TEXT, shkaf_splosh_dver_s_platoy TEXT,
  shkaf_prozr_dver_bez_plati TEXT, shkaf_splosh_dver_bez_plati TEXT, montaj_plata TEXT, naves TEXT, zamok1 TEXT, zamok2 TEXT,
  zamok3 TEXT, proushini_standart TEXT, proushini_usil TEXT, montaj_na_kolonne TEXT, rim_bolt TEXT, ogranich_dver TEXT,
  karman TEXT, dver_vikl TEXT, poper_reik_dver TEXT);
