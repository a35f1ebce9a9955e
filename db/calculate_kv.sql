-- Control-valve Kv database (<full_path_folder>calculate_kv.mdb)
CREATE TABLE koef_pril9 (vid_reg_organa TEXT, Kv_dusl DOUBLE, Fl DOUBLE, Xt DOUBLE, Fd DOUBLE, Fs1 DOUBLE, Kc DOUBLE);
CREATE TABLE sredi (naimen TEXT, sostoyanie TEXT, plotnost DOUBLE, din_vyazkost DOUBLE, P_nas_para DOUBLE, P_krit DOUBLE,
  koef_szim DOUBLE, adiabata DOUBLE, post_sazerlenda DOUBLE, T0 DOUBLE);
CREATE TABLE du_standart (du INT);
CREATE TABLE kvu_standart (kvu DOUBLE);
