-- Price database (SettingsDalroZo.full_path_bd; local mode: <HKCU\Software\DalroZo\Path>bd_price.mdb)
CREATE TABLE price (supplier TEXT, article TEXT, description TEXT, tarif DOUBLE, ed_tarif INT, ur_skidka DOUBLE, valuta TEXT,
  min_part INT, ed_izm TEXT, srok_post TEXT, data_price DATETIME, tip_resursa TEXT, hyperlink TEXT);
CREATE TABLE suppliers (supplier TEXT, data_ceni DATETIME, data_zagruzki DATETIME, kolvo_poziciy INT);
CREATE TABLE users_db (user_login TEXT, user_pass TEXT, kolvo_obrasheniy INT NOT NULL DEFAULT 0);
CREATE TABLE company (company TEXT, logo TEXT, adres TEXT, telephone TEXT, email TEXT, site TEXT, inn TEXT, kpp TEXT,
  nazvanie_banka TEXT, r_schet TEXT, k_schet TEXT, bik TEXT, ruk_s_prav_podpis BOOLEAN, ruk_s_prav_podpis_doljnost TEXT,
  ruk_s_prav_podpis_FIO TEXT, user_pc TEXT);
CREATE TABLE analog (article TEXT, analog INT, tip_tovara TEXT, supplier TEXT, series TEXT);
CREATE TABLE Raschet_KP_Statusi (status TEXT);
CREATE TABLE DalroZoData (atrib TEXT, val_text TEXT);
CREATE TABLE estimates_3SP (razrab_dok BOOLEAN, number INT, stadiya TEXT, naimen_dok TEXT, kod_dok TEXT, chast_proekt_dok TEXT,
  ves DOUBLE, description TEXT, komplekt TEXT);
CREATE TABLE estimates_4F (oboznach TEXT, znachenie TEXT, TZ DOUBLE, OP DOUBLE, OO DOUBLE, IO DOUBLE, "TO" DOUBLE, MO DOUBLE, PO DOUBLE);
CREATE TABLE estimates_5_1PK (vibor BOOLEAN, poryadok INT, oboznachenie TEXT, koef TEXT, znach DOUBLE);
CREATE TABLE estimates_5_2PK (vibor BOOLEAN, poryadok INT, oboznachenie TEXT, koef TEXT, znach DOUBLE);
CREATE TABLE estimates_5_3PK (vibor BOOLEAN, poryadok INT, oboznachenie TEXT, koef TEXT, znach DOUBLE);
INSERT INTO DalroZoData (atrib, val_text) VALUES ('zablokirovat_db_path', '');
