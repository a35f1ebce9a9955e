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
-- One motor power (kW) for every start method; the article codes are placeholders for the user's own catalogue.
INSERT INTO power VALUES (7.5);
INSERT INTO table_pp VALUES (7.5,'standart','380 AC','220 AC','Тип 1','KM','AV-7.5','AV-7.5-M','AV-7.5-36','AV-7.5-36-M','AV-7.5-50','AV-7.5-50-M',
  'AV-7.5-70','AV-7.5-70-M','TR-7.5','AK-1','PK-1','KM-7.5','DK-1','RB-1');
INSERT INTO table_upp VALUES (7.5,'standart','Тип 1','normal','Altistar 48','UPP-7.5','AV-7.5','AV-7.5-36','AV-7.5-50','AV-7.5-70','AK-1','PK-1',
  'KM-7.5','KB-7.5','DK-1','RB-1');
INSERT INTO table_fc VALUES (7.5,'standart','Тип 1','380 AC','220 AC','Altivar 61','PCH-7.5','AV-7.5','AV-7.5-36','AV-7.5-50','AV-7.5-70','AK-1','PK-1',
  'KM-7.5','DK-1','DR-7.5','DRM-7.5','KM-7.5','TS-7.5');
INSERT INTO terminal VALUES (7.5,'KL-4','KL-F','KL-M','KL-K');
INSERT INTO fans VALUES (100,'150x150','VN-100','VR-150');
INSERT INTO attributes VALUES ('terminal_for_mark','KL-D'), ('dop_kontakt','DK-1'), ('avt_zash_cepey','AV-2'), ('lampa_rab_220','LR-220'),
  ('lampa_avar_220','LA-220'), ('knopka_pusk_stop','KN-1'), ('perekl_ruch_0_avt','PR-1'), ('avt_fan','AV-1'), ('microklimat_termostat_combi','TM-K'),
  ('microklimat_termostat_fan','TM-V'), ('microklimat_termostat_obogrev','TM-O'), ('microklimat_svetilnik_s_rozetkoy','SV-R'),
  ('microklimat_svetilnik_bez_rozetki','SV-1');
-- One floor series with two sizes (mm) and one wall series with one.
INSERT INTO enclosures_series VALUES ('SF','Напольный','Поставщик',1), ('SW','Навесной','Поставщик',0);
INSERT INTO enclosures_sizes VALUES (1,'SF',2000,800,600,1), (2,'SF',1800,600,400,1), (3,'SW',600,400,200,1);
INSERT INTO enclosures_data_napolniy (ID_sizes, v_sbore_shkaf_splosh_dver_s_platoy, bok_paneli, cokol_pered_200, cokol_bok_200, rim_bolt, zamok1) VALUES
  (1,'SF-2086','SF-BP-206','SF-C2-8','SF-C2-6','SF-RB','SF-Z'), (2,'SF-1864','SF-BP-184',NULL,NULL,'SF-RB',NULL);
INSERT INTO enclosures_data_navesnoy (ID_sizes, shkaf_splosh_dver_s_platoy, proushini_standart) VALUES (3,'SW-642','SW-PS');
