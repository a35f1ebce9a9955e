-- Control-valve Kv database (<full_path_folder>calculate_kv.mdb)
CREATE TABLE koef_pril9 (vid_reg_organa TEXT, Kv_dusl DOUBLE, Fl DOUBLE, Xt DOUBLE, Fd DOUBLE, Fs1 DOUBLE, Kc DOUBLE);
CREATE TABLE sredi (naimen TEXT, sostoyanie TEXT, plotnost DOUBLE, din_vyazkost DOUBLE, P_nas_para DOUBLE, P_krit DOUBLE,
  koef_szim DOUBLE, adiabata DOUBLE, post_sazerlenda DOUBLE, T0 DOUBLE);
CREATE TABLE du_standart (du INT);
CREATE TABLE kvu_standart (kvu DOUBLE);
-- Media the form names: density at normal conditions g/cm3, dynamic viscosity cP (gases µPa·s, as the Sutherland formula takes it),
-- saturated vapour and critical pressure at (kgf/cm2), compressibility, adiabatic index, Sutherland constant K, its T0 K.
INSERT INTO sredi VALUES ('Вода (H2O)','Жидкость',0.998,1.002,0.0238,225,1,1.33,0,273.15),
  ('Мазут М-40','Жидкость',0.921,2010,0,20,1,1.3,0,273.15),
  ('Насыщенный водяной пар','Пар',0.000804,0.0123,1.033,225,1,1.3,0,273.15),
  ('Перегретый водяной пар','Пар',0.000804,0.0123,1.033,225,1,1.3,0,273.15),
  ('Природный газ (CH4)','Газ',0.00068,10.3,0,46.9,1,1.31,164,273.15);
-- Single-seat globe valve (IEC 60534-2-1 typical values): Kv/d² with d in mm, FL, xT, Fd, Fs, Kc.
INSERT INTO koef_pril9 VALUES ('Клапан односедельный',0.016,0.9,0.72,0.46,1,0.65);
INSERT INTO du_standart VALUES (15),(20),(25),(32),(40),(50),(65),(80),(100),(125),(150),(200),(250),(300);
INSERT INTO kvu_standart VALUES (0.63),(1),(1.6),(2.5),(4),(6.3),(10),(16),(25),(40),(63),(100),(160),(250),(400),(630),(1000);
