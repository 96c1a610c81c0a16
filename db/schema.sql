-- welvaVik MariaDB schema (db/setup loads it). cs2002 = WSREC.DBDir (the code also names it as written), cs2002log = DBDir & "log", jinryo01 / han01 = JinryoDir / MisDir & business 01, tabletemplate = the models TableCreate copies (kind_name), test = the code's scratch tables.
CREATE DATABASE IF NOT EXISTS cs2002 CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS jinryo01 CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS han01 CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS cs2002log CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS tabletemplate CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS test CHARACTER SET utf8mb4;

USE cs2002;
CREATE TABLE IF NOT EXISTS ak (
  ak_chart VARCHAR(100) DEFAULT '', ak_dup INT DEFAULT 0, ak_jinchal VARCHAR(100) DEFAULT '', ak_jrauto BIGINT DEFAULT 0,
  ak_jyauto BIGINT DEFAULT 0, ak_saup VARCHAR(100) DEFAULT '', ak_weibgu VARCHAR(100) DEFAULT '',
  ak_ymd VARCHAR(100) DEFAULT '', ak_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS authnew (
  auth_auth VARCHAR(100) DEFAULT '', auth_delete VARCHAR(100) DEFAULT '', auth_insert VARCHAR(100) DEFAULT '',
  auth_print VARCHAR(100) DEFAULT '', auth_promyung VARCHAR(100) DEFAULT '', auth_select VARCHAR(100) DEFAULT '',
  auth_update VARCHAR(100) DEFAULT '', auth_user VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS barlist (
  bar_gdauto BIGINT DEFAULT 0, bar_key VARCHAR(255) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS baselist (
  bl_group VARCHAR(100) DEFAULT '', bl_item VARCHAR(100) DEFAULT '', bl_myung VARCHAR(100) DEFAULT '',
  bl_use VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS bh (
  bh_chart VARCHAR(100) DEFAULT '', bh_chymd VARCHAR(100) DEFAULT '', bh_etc1 VARCHAR(255) DEFAULT '',
  bh_jongbl VARCHAR(100) DEFAULT '', bh_jungno VARCHAR(100) DEFAULT '', bh_kwange VARCHAR(100) DEFAULT '',
  bh_piboname VARCHAR(100) DEFAULT '', bh_saupkiho VARCHAR(100) DEFAULT '', bh_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS bloodout (
  bo_jrauto BIGINT DEFAULT 0, bo_jyauto BIGINT DEFAULT 0, bo_key VARCHAR(255) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS blwait (
  bw_gdauto BIGINT DEFAULT 0, bw_key VARCHAR(255) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS bohojalist (
  bo_auto BIGINT AUTO_INCREMENT PRIMARY KEY, bo_chart VARCHAR(100) DEFAULT '', bo_kwange VARCHAR(100) DEFAULT '',
  bo_name VARCHAR(100) DEFAULT '', bo_seq INT DEFAULT 0, bo_sms VARCHAR(100) DEFAULT '', bo_tel VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS br (
  br_code VARCHAR(100) DEFAULT '', br_mcode VARCHAR(100) DEFAULT '', br_myung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS breport (
  bre_auto BIGINT AUTO_INCREMENT PRIMARY KEY, bre_chart VARCHAR(100) DEFAULT '', bre_dup INT DEFAULT 0,
  bre_gdauto BIGINT DEFAULT 0, bre_jinchal VARCHAR(100) DEFAULT '', bre_jrauto BIGINT DEFAULT 0,
  bre_jyauto BIGINT DEFAULT 0, bre_saup VARCHAR(100) DEFAULT '', bre_weibgu VARCHAR(100) DEFAULT '',
  bre_ymd VARCHAR(100) DEFAULT '', bre_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS bs (
  bs_bed VARCHAR(100) DEFAULT '', bs_chamgo TEXT DEFAULT '', bs_code VARCHAR(100) DEFAULT '',
  bs_dong VARCHAR(100) DEFAULT '', bs_etc2 VARCHAR(255) DEFAULT '', bs_eymd VARCHAR(100) DEFAULT '',
  bs_gubun VARCHAR(100) DEFAULT '', bs_sex VARCHAR(100) DEFAULT '', bs_sil VARCHAR(100) DEFAULT '',
  bs_symd VARCHAR(100) DEFAULT '', bs_username VARCHAR(100) DEFAULT '', bs_yewe VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS bsbase (
  bsb_index VARCHAR(100) DEFAULT '', bsb_station VARCHAR(100) DEFAULT '', bsb_stationname VARCHAR(100) DEFAULT '',
  bsb_ward VARCHAR(100) DEFAULT '', bsb_wardname VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS bsh (
  bsh_auto BIGINT AUTO_INCREMENT PRIMARY KEY, bsh_bscode VARCHAR(100) DEFAULT '', bsh_chart VARCHAR(100) DEFAULT '',
  bsh_dc VARCHAR(100) DEFAULT '', bsh_dccert TEXT DEFAULT '', bsh_dcdate VARCHAR(100) DEFAULT '', bsh_dcsign BLOB,
  bsh_dcuser VARCHAR(100) DEFAULT '', bsh_etc1 VARCHAR(255) DEFAULT '', bsh_etc2 VARCHAR(255) DEFAULT '',
  bsh_etc3 VARCHAR(255) DEFAULT '', bsh_etc4 VARCHAR(255) DEFAULT '', bsh_etc5 VARCHAR(255) DEFAULT '',
  bsh_frombscode VARCHAR(100) DEFAULT '', bsh_fromjinchal VARCHAR(100) DEFAULT '', bsh_ibymd VARCHAR(100) DEFAULT '',
  bsh_incert TEXT DEFAULT '', bsh_indate VARCHAR(100) DEFAULT '', bsh_insign BLOB, bsh_inuser VARCHAR(100) DEFAULT '',
  bsh_itauto BIGINT DEFAULT 0, bsh_jinchal VARCHAR(100) DEFAULT '', bsh_sayu TEXT DEFAULT '',
  bsh_time VARCHAR(100) DEFAULT '', bsh_upcert TEXT DEFAULT '', bsh_update VARCHAR(100) DEFAULT '', bsh_upsign BLOB,
  bsh_upuser VARCHAR(100) DEFAULT '', bsh_ymd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS bshlog (
  bsh_logauto BIGINT AUTO_INCREMENT PRIMARY KEY, bsh_auto BIGINT DEFAULT 0, bsh_bscode VARCHAR(100) DEFAULT '',
  bsh_chart VARCHAR(100) DEFAULT '', bsh_computer VARCHAR(100) DEFAULT '', bsh_date VARCHAR(100) DEFAULT '',
  bsh_dc VARCHAR(100) DEFAULT '', bsh_dccert TEXT DEFAULT '', bsh_dcdate VARCHAR(100) DEFAULT '', bsh_dcsign BLOB,
  bsh_dcuser VARCHAR(100) DEFAULT '', bsh_etc1 VARCHAR(255) DEFAULT '', bsh_etc2 VARCHAR(255) DEFAULT '',
  bsh_etc3 VARCHAR(255) DEFAULT '', bsh_etc4 VARCHAR(255) DEFAULT '', bsh_etc5 VARCHAR(255) DEFAULT '',
  bsh_frombscode VARCHAR(100) DEFAULT '', bsh_fromjinchal VARCHAR(100) DEFAULT '', bsh_ibymd VARCHAR(100) DEFAULT '',
  bsh_incert TEXT DEFAULT '', bsh_indate VARCHAR(100) DEFAULT '', bsh_insign BLOB, bsh_inuser VARCHAR(100) DEFAULT '',
  bsh_itauto BIGINT DEFAULT 0, bsh_jinchal VARCHAR(100) DEFAULT '', bsh_sayu TEXT DEFAULT '',
  bsh_time VARCHAR(100) DEFAULT '', bsh_upcert TEXT DEFAULT '', bsh_update VARCHAR(100) DEFAULT '', bsh_upsign BLOB,
  bsh_upuser VARCHAR(100) DEFAULT '', bsh_ymd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS ca (
  ca_chart VARCHAR(100) DEFAULT '', ca_ymd VARCHAR(100) DEFAULT '', ca_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS cap (
  cap_chart VARCHAR(100) DEFAULT '', cap_ymd VARCHAR(100) DEFAULT '', cap_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS card (
  ca_cancel VARCHAR(100) DEFAULT '', ca_chart VARCHAR(100) DEFAULT '', ca_jinchal VARCHAR(100) DEFAULT '',
  ca_number VARCHAR(100) DEFAULT '', ca_saup VARCHAR(100) DEFAULT '', ca_sunapgu VARCHAR(100) DEFAULT '',
  ca_weibgu VARCHAR(100) DEFAULT '', ca_ymd VARCHAR(100) DEFAULT '', ca_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS cash (
  ca_cancel VARCHAR(100) DEFAULT '', ca_chart VARCHAR(100) DEFAULT '', ca_jinchal VARCHAR(100) DEFAULT '',
  ca_number VARCHAR(100) DEFAULT '', ca_saup VARCHAR(100) DEFAULT '', ca_sunapgu VARCHAR(100) DEFAULT '',
  ca_weibgu VARCHAR(100) DEFAULT '', ca_ymd VARCHAR(100) DEFAULT '', ca_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS chunalist (
  cl_auto BIGINT AUTO_INCREMENT PRIMARY KEY, cl_chart VARCHAR(100) DEFAULT '', cl_jinchal VARCHAR(100) DEFAULT '',
  cl_saup VARCHAR(100) DEFAULT '', cl_weibgu VARCHAR(100) DEFAULT '', cl_ymd VARCHAR(100) DEFAULT '',
  cl_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS codemyung (
  cm_code VARCHAR(100) DEFAULT '', cm_kind VARCHAR(100) DEFAULT '', cm_myung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS consult (
  con_chart VARCHAR(100) DEFAULT '', con_end VARCHAR(100) DEFAULT '', con_endymd VARCHAR(100) DEFAULT '',
  con_ibymd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS cslog (
  log_auto BIGINT AUTO_INCREMENT PRIMARY KEY, log_computer VARCHAR(100) DEFAULT '', log_condition TEXT DEFAULT '',
  log_data TEXT DEFAULT '', log_date VARCHAR(100) DEFAULT '', log_kind VARCHAR(100) DEFAULT '',
  log_table VARCHAR(100) DEFAULT '', log_user VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS ct (
  ct_chart VARCHAR(100) DEFAULT '', ct_jinchal VARCHAR(100) DEFAULT '', ct_saup VARCHAR(100) DEFAULT '',
  ct_ymd VARCHAR(100) DEFAULT '', ct_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS doctor (
  doctor_code VARCHAR(100) DEFAULT '', doctor_jungji VARCHAR(100) DEFAULT '', doctor_kind VARCHAR(100) DEFAULT '',
  doctor_kwamok VARCHAR(100) DEFAULT '', doctor_meonheo VARCHAR(100) DEFAULT '', doctor_myung VARCHAR(100) DEFAULT '',
  doctor_saup VARCHAR(100) DEFAULT '', doctor_ymd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS dp (
  dp_code VARCHAR(100) DEFAULT '', dp_gubun VARCHAR(100) DEFAULT '', dp_myung VARCHAR(100) DEFAULT '',
  dp_yoyangkiho VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS drugjojelist (
  djl_chart VARCHAR(100) DEFAULT '', djl_jinchal VARCHAR(100) DEFAULT '', djl_weibgu VARCHAR(100) DEFAULT '',
  djl_ymd VARCHAR(100) DEFAULT '', djl_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS durlist (
  dl_chart VARCHAR(100) DEFAULT '', dl_jinchal VARCHAR(100) DEFAULT '', dl_saup VARCHAR(100) DEFAULT '',
  dl_weibgu VARCHAR(100) DEFAULT '', dl_ymd VARCHAR(100) DEFAULT '', dl_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS durreason (
  durr_chart VARCHAR(100) DEFAULT '', durr_jinchal VARCHAR(100) DEFAULT '', durr_saup VARCHAR(100) DEFAULT '',
  durr_weibgu VARCHAR(100) DEFAULT '', durr_ymd VARCHAR(100) DEFAULT '', durr_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS durreasonlist (
  drl_chart VARCHAR(100) DEFAULT '', drl_jinchal VARCHAR(100) DEFAULT '', drl_saup VARCHAR(100) DEFAULT '',
  drl_weibgu VARCHAR(100) DEFAULT '', drl_ymd VARCHAR(100) DEFAULT '', drl_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS endo (
  endo_chart VARCHAR(100) DEFAULT '', endo_check VARCHAR(100) DEFAULT '', endo_ykauto BIGINT DEFAULT 0
);
CREATE TABLE IF NOT EXISTS eqwait (
  ew_gdauto BIGINT DEFAULT 0, ew_key VARCHAR(255) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS fd (
  fd_auto BIGINT AUTO_INCREMENT PRIMARY KEY, fd_age VARCHAR(100) DEFAULT '', fd_bchk VARCHAR(100) DEFAULT '',
  fd_brcode VARCHAR(100) DEFAULT '', fd_bscode VARCHAR(100) DEFAULT '', fd_chart VARCHAR(100) DEFAULT '',
  fd_dchk VARCHAR(100) DEFAULT '', fd_dup INT DEFAULT 0, fd_etc1 VARCHAR(255) DEFAULT '',
  fd_etc2 VARCHAR(255) DEFAULT '', fd_etc3 VARCHAR(255) DEFAULT '', fd_jrauto BIGINT DEFAULT 0,
  fd_jyauto BIGINT DEFAULT 0, fd_kchk VARCHAR(100) DEFAULT '', fd_lchk VARCHAR(100) DEFAULT '',
  fd_saup VARCHAR(100) DEFAULT '', fd_sex VARCHAR(100) DEFAULT '', fd_suname VARCHAR(100) DEFAULT '',
  fd_user VARCHAR(100) DEFAULT '', fd_ymd VARCHAR(100) DEFAULT '', fd_yongbup VARCHAR(100) DEFAULT '',
  fd_yscode VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS firstchart (
  fc_auto BIGINT AUTO_INCREMENT PRIMARY KEY, fc_chart VARCHAR(100) DEFAULT '', fc_fymd VARCHAR(100) DEFAULT '',
  fc_jinchal VARCHAR(100) DEFAULT '', fc_saup VARCHAR(100) DEFAULT '', fc_weibgu VARCHAR(100) DEFAULT '',
  fc_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS fixedform (
  ff_chart VARCHAR(100) DEFAULT '', ff_jinchal VARCHAR(100) DEFAULT '', ff_weibgu VARCHAR(100) DEFAULT '',
  ff_ymd VARCHAR(100) DEFAULT '', ff_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS groupbase (
  gb_group VARCHAR(100) DEFAULT '', gb_groupname VARCHAR(100) DEFAULT '', gb_gubun VARCHAR(100) DEFAULT '',
  gb_index VARCHAR(100) DEFAULT '', gb_section VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS hrpersontable2 (
  sabun VARCHAR(100) NOT NULL PRIMARY KEY, mobile VARCHAR(100) DEFAULT '', name VARCHAR(100) DEFAULT '',
  orgname VARCHAR(100) DEFAULT '', tel VARCHAR(100) DEFAULT '', usercardno VARCHAR(100) DEFAULT '',
  validdate VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS ich (
  ch_auto BIGINT AUTO_INCREMENT PRIMARY KEY, ch_bonkumak DOUBLE DEFAULT 0, ch_chart VARCHAR(100) DEFAULT '',
  ch_dc VARCHAR(100) DEFAULT '', ch_dccert TEXT DEFAULT '', ch_dcdate VARCHAR(100) DEFAULT '', ch_dcsign BLOB,
  ch_dcuser VARCHAR(100) DEFAULT '', ch_endymd VARCHAR(100) DEFAULT '', ch_etc1 VARCHAR(255) DEFAULT '',
  ch_etc10 VARCHAR(255) DEFAULT '', ch_etc11 VARCHAR(255) DEFAULT '', ch_etc12 VARCHAR(255) DEFAULT '',
  ch_etc13 VARCHAR(255) DEFAULT '', ch_etc14 VARCHAR(255) DEFAULT '', ch_etc15 VARCHAR(255) DEFAULT '',
  ch_etc17 VARCHAR(255) DEFAULT '', ch_etc18 VARCHAR(255) DEFAULT '', ch_etc2 VARCHAR(255) DEFAULT '',
  ch_etc3 VARCHAR(255) DEFAULT '', ch_etc4 VARCHAR(255) DEFAULT '', ch_etc5 VARCHAR(255) DEFAULT '',
  ch_etc6 VARCHAR(255) DEFAULT '', ch_etc7 VARCHAR(255) DEFAULT '', ch_etc8 VARCHAR(255) DEFAULT '',
  ch_etc9 VARCHAR(255) DEFAULT '', ch_gubun VARCHAR(100) DEFAULT '', ch_ibymd VARCHAR(100) DEFAULT '',
  ch_incert TEXT DEFAULT '', ch_indate VARCHAR(100) DEFAULT '', ch_insign BLOB, ch_inuser VARCHAR(100) DEFAULT '',
  ch_itauto BIGINT DEFAULT 0, ch_jabo VARCHAR(100) DEFAULT '', ch_kwamok VARCHAR(100) DEFAULT '',
  ch_sang VARCHAR(100) DEFAULT '', ch_saup VARCHAR(100) DEFAULT '', ch_simchk VARCHAR(100) DEFAULT '',
  ch_startymd VARCHAR(100) DEFAULT '', ch_tetime VARCHAR(100) DEFAULT '', ch_toyakilsu DOUBLE DEFAULT 0,
  ch_upcert TEXT DEFAULT '', ch_update VARCHAR(100) DEFAULT '', ch_upsign BLOB, ch_upuser VARCHAR(100) DEFAULT '',
  ch_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS ichlog (
  ch_logauto BIGINT AUTO_INCREMENT PRIMARY KEY, ch_auto BIGINT DEFAULT 0, ch_bonkumak DOUBLE DEFAULT 0,
  ch_chart VARCHAR(100) DEFAULT '', ch_computer VARCHAR(100) DEFAULT '', ch_date VARCHAR(100) DEFAULT '',
  ch_dc VARCHAR(100) DEFAULT '', ch_dccert TEXT DEFAULT '', ch_dcdate VARCHAR(100) DEFAULT '', ch_dcsign BLOB,
  ch_dcuser VARCHAR(100) DEFAULT '', ch_endymd VARCHAR(100) DEFAULT '', ch_etc1 VARCHAR(255) DEFAULT '',
  ch_etc10 VARCHAR(255) DEFAULT '', ch_etc11 VARCHAR(255) DEFAULT '', ch_etc12 VARCHAR(255) DEFAULT '',
  ch_etc13 VARCHAR(255) DEFAULT '', ch_etc14 VARCHAR(255) DEFAULT '', ch_etc15 VARCHAR(255) DEFAULT '',
  ch_etc17 VARCHAR(255) DEFAULT '', ch_etc18 VARCHAR(255) DEFAULT '', ch_etc2 VARCHAR(255) DEFAULT '',
  ch_etc3 VARCHAR(255) DEFAULT '', ch_etc4 VARCHAR(255) DEFAULT '', ch_etc5 VARCHAR(255) DEFAULT '',
  ch_etc6 VARCHAR(255) DEFAULT '', ch_etc7 VARCHAR(255) DEFAULT '', ch_etc8 VARCHAR(255) DEFAULT '',
  ch_etc9 VARCHAR(255) DEFAULT '', ch_gubun VARCHAR(100) DEFAULT '', ch_ibymd VARCHAR(100) DEFAULT '',
  ch_incert TEXT DEFAULT '', ch_indate VARCHAR(100) DEFAULT '', ch_insign BLOB, ch_inuser VARCHAR(100) DEFAULT '',
  ch_itauto BIGINT DEFAULT 0, ch_jabo VARCHAR(100) DEFAULT '', ch_kwamok VARCHAR(100) DEFAULT '',
  ch_sang VARCHAR(100) DEFAULT '', ch_saup VARCHAR(100) DEFAULT '', ch_simchk VARCHAR(100) DEFAULT '',
  ch_startymd VARCHAR(100) DEFAULT '', ch_tetime VARCHAR(100) DEFAULT '', ch_toyakilsu DOUBLE DEFAULT 0,
  ch_upcert TEXT DEFAULT '', ch_update VARCHAR(100) DEFAULT '', ch_upsign BLOB, ch_upuser VARCHAR(100) DEFAULT '',
  ch_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS it (
  it_auto BIGINT AUTO_INCREMENT PRIMARY KEY, it_birthday VARCHAR(100) DEFAULT '', it_bscode VARCHAR(100) DEFAULT '',
  it_chamgo TEXT DEFAULT '', it_chamoney VARCHAR(100) DEFAULT '', it_chart VARCHAR(100) DEFAULT '',
  it_chojae VARCHAR(100) DEFAULT '', it_dc VARCHAR(100) DEFAULT '', it_dccert TEXT DEFAULT '',
  it_dcdate VARCHAR(100) DEFAULT '', it_dcsign BLOB, it_dcuser VARCHAR(100) DEFAULT '',
  it_doload VARCHAR(100) DEFAULT '', it_drgcode VARCHAR(100) DEFAULT '', it_enctype VARCHAR(100) DEFAULT '',
  it_etc1 VARCHAR(255) DEFAULT '', it_etc10 VARCHAR(255) DEFAULT '', it_etc11 VARCHAR(255) DEFAULT '',
  it_etc12 VARCHAR(255) DEFAULT '', it_etc13 VARCHAR(255) DEFAULT '', it_etc14 VARCHAR(255) DEFAULT '',
  it_etc15 VARCHAR(255) DEFAULT '', it_etc16 VARCHAR(255) DEFAULT '', it_etc17 VARCHAR(255) DEFAULT '',
  it_etc19 VARCHAR(255) DEFAULT '', it_etc2 VARCHAR(255) DEFAULT '', it_etc21 VARCHAR(255) DEFAULT '',
  it_etc3 VARCHAR(255) DEFAULT '', it_etc4 VARCHAR(255) DEFAULT '', it_etc5 VARCHAR(255) DEFAULT '',
  it_etc6 VARCHAR(255) DEFAULT '', it_etc7 VARCHAR(255) DEFAULT '', it_etc8 VARCHAR(255) DEFAULT '',
  it_etc9 VARCHAR(255) DEFAULT '', it_fymd VARCHAR(100) DEFAULT '', it_gongje VARCHAR(100) DEFAULT '',
  it_gongsang VARCHAR(100) DEFAULT '', it_group VARCHAR(100) DEFAULT '', it_guardianname VARCHAR(100) DEFAULT '',
  it_guardianname2 VARCHAR(100) DEFAULT '', it_guardiantel VARCHAR(100) DEFAULT '',
  it_guardiantel2 VARCHAR(100) DEFAULT '', it_gubun VARCHAR(100) DEFAULT '', it_highrisk VARCHAR(100) DEFAULT '',
  it_ibload VARCHAR(100) DEFAULT '', it_ibtime VARCHAR(100) DEFAULT '', it_ibymd VARCHAR(100) DEFAULT '',
  it_incert TEXT DEFAULT '', it_indate VARCHAR(100) DEFAULT '', it_ing VARCHAR(100) DEFAULT '', it_insign BLOB,
  it_jinchal VARCHAR(100) DEFAULT '', it_jumin VARCHAR(100) DEFAULT '', it_jymd VARCHAR(100) DEFAULT '',
  it_np VARCHAR(100) DEFAULT '', it_sanggubun VARCHAR(100) DEFAULT '', it_sangkumak DOUBLE DEFAULT 0,
  it_saup VARCHAR(100) DEFAULT '', it_sex VARCHAR(100) DEFAULT '', it_sikdae VARCHAR(100) DEFAULT '',
  it_suname VARCHAR(100) DEFAULT '', it_tedaegi VARCHAR(100) DEFAULT '', it_tetime VARCHAR(100) DEFAULT '',
  it_teymd VARCHAR(100) DEFAULT '', it_upcert TEXT DEFAULT '', it_update VARCHAR(100) DEFAULT '', it_upsign BLOB,
  it_upuser VARCHAR(100) DEFAULT '', it_username VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS itlog (
  it_logauto BIGINT AUTO_INCREMENT PRIMARY KEY, it_auto BIGINT DEFAULT 0, it_birthday VARCHAR(100) DEFAULT '',
  it_bscode VARCHAR(100) DEFAULT '', it_chamgo TEXT DEFAULT '', it_chamoney VARCHAR(100) DEFAULT '',
  it_chart VARCHAR(100) DEFAULT '', it_chojae VARCHAR(100) DEFAULT '', it_computer VARCHAR(100) DEFAULT '',
  it_date VARCHAR(100) DEFAULT '', it_dc VARCHAR(100) DEFAULT '', it_dccert TEXT DEFAULT '',
  it_dcdate VARCHAR(100) DEFAULT '', it_dcsign BLOB, it_dcuser VARCHAR(100) DEFAULT '',
  it_doload VARCHAR(100) DEFAULT '', it_drgcode VARCHAR(100) DEFAULT '', it_enctype VARCHAR(100) DEFAULT '',
  it_etc1 VARCHAR(255) DEFAULT '', it_etc10 VARCHAR(255) DEFAULT '', it_etc11 VARCHAR(255) DEFAULT '',
  it_etc12 VARCHAR(255) DEFAULT '', it_etc13 VARCHAR(255) DEFAULT '', it_etc14 VARCHAR(255) DEFAULT '',
  it_etc15 VARCHAR(255) DEFAULT '', it_etc16 VARCHAR(255) DEFAULT '', it_etc17 VARCHAR(255) DEFAULT '',
  it_etc19 VARCHAR(255) DEFAULT '', it_etc2 VARCHAR(255) DEFAULT '', it_etc21 VARCHAR(255) DEFAULT '',
  it_etc3 VARCHAR(255) DEFAULT '', it_etc4 VARCHAR(255) DEFAULT '', it_etc5 VARCHAR(255) DEFAULT '',
  it_etc6 VARCHAR(255) DEFAULT '', it_etc7 VARCHAR(255) DEFAULT '', it_etc8 VARCHAR(255) DEFAULT '',
  it_etc9 VARCHAR(255) DEFAULT '', it_fymd VARCHAR(100) DEFAULT '', it_gongje VARCHAR(100) DEFAULT '',
  it_gongsang VARCHAR(100) DEFAULT '', it_group VARCHAR(100) DEFAULT '', it_guardianname VARCHAR(100) DEFAULT '',
  it_guardianname2 VARCHAR(100) DEFAULT '', it_guardiantel VARCHAR(100) DEFAULT '',
  it_guardiantel2 VARCHAR(100) DEFAULT '', it_gubun VARCHAR(100) DEFAULT '', it_highrisk VARCHAR(100) DEFAULT '',
  it_ibload VARCHAR(100) DEFAULT '', it_ibtime VARCHAR(100) DEFAULT '', it_ibymd VARCHAR(100) DEFAULT '',
  it_incert TEXT DEFAULT '', it_indate VARCHAR(100) DEFAULT '', it_ing VARCHAR(100) DEFAULT '', it_insign BLOB,
  it_jinchal VARCHAR(100) DEFAULT '', it_jumin VARCHAR(100) DEFAULT '', it_jymd VARCHAR(100) DEFAULT '',
  it_np VARCHAR(100) DEFAULT '', it_sanggubun VARCHAR(100) DEFAULT '', it_sangkumak DOUBLE DEFAULT 0,
  it_saup VARCHAR(100) DEFAULT '', it_sex VARCHAR(100) DEFAULT '', it_sikdae VARCHAR(100) DEFAULT '',
  it_suname VARCHAR(100) DEFAULT '', it_tedaegi VARCHAR(100) DEFAULT '', it_tetime VARCHAR(100) DEFAULT '',
  it_teymd VARCHAR(100) DEFAULT '', it_upcert TEXT DEFAULT '', it_update VARCHAR(100) DEFAULT '', it_upsign BLOB,
  it_upuser VARCHAR(100) DEFAULT '', it_username VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS jd (
  jd_boryu VARCHAR(100) DEFAULT '', jd_chart VARCHAR(100) DEFAULT '', jd_check VARCHAR(100) DEFAULT '',
  jd_jinchal VARCHAR(100) DEFAULT '', jd_saup VARCHAR(100) DEFAULT '', jd_time VARCHAR(100) DEFAULT '',
  jd_ymd VARCHAR(100) DEFAULT '', jd_yuhyung VARCHAR(100) DEFAULT '', jd_suname VARCHAR(100) DEFAULT '',
  jd_nai VARCHAR(100) DEFAULT '', jd_sayu VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS jh (
  jh_saupkiho VARCHAR(100) DEFAULT '', jh_saupmyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS jk (
  jk_bogasan VARCHAR(100) DEFAULT '', jk_code VARCHAR(100) DEFAULT '', jk_kormyung VARCHAR(100) DEFAULT '',
  jk_ymd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS jsd (
  jsd_chart VARCHAR(100) DEFAULT '', jsd_chk VARCHAR(100) DEFAULT '', jsd_etc1 VARCHAR(255) DEFAULT '',
  jsd_etc2 VARCHAR(255) DEFAULT '', jsd_etc3 VARCHAR(255) DEFAULT '', jsd_gubun VARCHAR(100) DEFAULT '',
  jsd_jinchal VARCHAR(100) DEFAULT '', jsd_jongbl VARCHAR(100) DEFAULT '', jsd_jumin VARCHAR(100) DEFAULT '',
  jsd_kwamok VARCHAR(100) DEFAULT '', jsd_nai VARCHAR(100) DEFAULT '', jsd_saup VARCHAR(100) DEFAULT '',
  jsd_sex VARCHAR(100) DEFAULT '', jsd_suname VARCHAR(100) DEFAULT '', jsd_time VARCHAR(100) DEFAULT '',
  jsd_ymd VARCHAR(100) DEFAULT '', jsd_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS kt (
  kt_code VARCHAR(100) DEFAULT '', kt_myung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS labbase (
  lb_code VARCHAR(100) DEFAULT '', lb_dup INT DEFAULT 0, lb_enable VARCHAR(100) DEFAULT '',
  lb_etc1 VARCHAR(255) DEFAULT '', lb_gubun VARCHAR(100) DEFAULT '', lb_index VARCHAR(100) DEFAULT '',
  lb_myung VARCHAR(100) DEFAULT '', lb_subcode VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS md (
  md_byungsil VARCHAR(100) DEFAULT '', md_chart VARCHAR(100) DEFAULT '', md_etc1 VARCHAR(255) DEFAULT '',
  md_ibymd VARCHAR(100) DEFAULT '', md_ilto DOUBLE DEFAULT 0, md_jyauto BIGINT DEFAULT 0, md_ymd VARCHAR(100) DEFAULT '',
  md_yscode VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS member (
  user_bu VARCHAR(100) DEFAULT '', user_id VARCHAR(100) DEFAULT '', user_jungji VARCHAR(100) DEFAULT '',
  user_name VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS misu (
  ms_card DOUBLE DEFAULT 0, ms_cash DOUBLE DEFAULT 0, ms_cashyong DOUBLE DEFAULT 0, ms_chart VARCHAR(100) DEFAULT '',
  ms_dckumak DOUBLE DEFAULT 0, ms_end VARCHAR(100) DEFAULT '', ms_fymd VARCHAR(100) DEFAULT '',
  ms_gubun VARCHAR(100) DEFAULT '', ms_jinchal VARCHAR(100) DEFAULT '', ms_lymd VARCHAR(100) DEFAULT '',
  ms_misukumak DOUBLE DEFAULT 0, ms_prevauto BIGINT DEFAULT 0, ms_restkumak DOUBLE DEFAULT 0,
  ms_saup VARCHAR(100) DEFAULT '', ms_snauto BIGINT DEFAULT 0, ms_snymd VARCHAR(100) DEFAULT '',
  ms_suname VARCHAR(100) DEFAULT '', ms_teymd VARCHAR(100) DEFAULT '', ms_weibgu VARCHAR(100) DEFAULT '',
  ms_ymd VARCHAR(100) DEFAULT '', ms_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS nmessage2 (
  msg2_chymd VARCHAR(100) DEFAULT '', msg2_etc17 VARCHAR(255) DEFAULT '', msg2_jinchal VARCHAR(100) DEFAULT '',
  msg2_jongbl VARCHAR(100) DEFAULT '', msg2_jumin VARCHAR(100) DEFAULT '', msg2_saup VARCHAR(100) DEFAULT '',
  msg2_saupkiho VARCHAR(100) DEFAULT '', msg2_suname VARCHAR(100) DEFAULT '', msg2_ymd VARCHAR(100) DEFAULT '',
  msg2_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS nmessage4 (
  msg4_auto BIGINT AUTO_INCREMENT PRIMARY KEY, msg4_chart VARCHAR(100) DEFAULT '', msg4_gubun VARCHAR(100) DEFAULT '',
  msg4_jinchal VARCHAR(100) DEFAULT '', msg4_jumin VARCHAR(100) DEFAULT '', msg4_saup VARCHAR(100) DEFAULT '',
  msg4_weibgu VARCHAR(100) DEFAULT '', msg4_ymd VARCHAR(100) DEFAULT '', msg4_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS nmsgdis (
  ndis_eymd VARCHAR(100) DEFAULT '', ndis_gongsang VARCHAR(100) DEFAULT '', ndis_index VARCHAR(100) DEFAULT '',
  ndis_jumin VARCHAR(100) DEFAULT '', ndis_suname VARCHAR(100) DEFAULT '', ndis_symd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS ns (
  ns_chart VARCHAR(100) DEFAULT '', ns_hosil VARCHAR(100) DEFAULT '', ns_ibymd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS nu (
  nu_chart VARCHAR(100) DEFAULT '', nu_hosil VARCHAR(100) DEFAULT '', nu_ibymd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS odr (
  or_chart VARCHAR(100) DEFAULT '', or_dc VARCHAR(100) DEFAULT '', or_etc1 VARCHAR(255) DEFAULT '',
  or_eymd VARCHAR(100) DEFAULT '', or_ibymd VARCHAR(100) DEFAULT '', or_update VARCHAR(100) DEFAULT '',
  or_upuser VARCHAR(100) DEFAULT '', or_ymd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS op (
  op_auto BIGINT AUTO_INCREMENT PRIMARY KEY, op_chart VARCHAR(100) DEFAULT '', op_dc VARCHAR(100) DEFAULT '',
  op_susulmyung VARCHAR(100) DEFAULT '', op_symd VARCHAR(100) DEFAULT '', op_y_symd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS patientgroup (
  pg_age INT DEFAULT 0, pg_bscode VARCHAR(100) DEFAULT '', pg_chart VARCHAR(100) NOT NULL DEFAULT '',
  pg_dc VARCHAR(100) DEFAULT '', pg_dcdate VARCHAR(100) DEFAULT '', pg_dcuser VARCHAR(100) DEFAULT '',
  pg_etc1 VARCHAR(255) DEFAULT '', pg_etc2 VARCHAR(255) DEFAULT '', pg_etc3 VARCHAR(255) DEFAULT '',
  pg_etc4 VARCHAR(255) DEFAULT '', pg_etc5 VARCHAR(255) DEFAULT '', pg_group VARCHAR(100) DEFAULT '',
  pg_groupname VARCHAR(100) DEFAULT '', pg_ibymd VARCHAR(100) NOT NULL DEFAULT '', pg_indate VARCHAR(100) DEFAULT '',
  pg_inuser VARCHAR(100) DEFAULT '', pg_itauto BIGINT NOT NULL DEFAULT 0, pg_psygubun VARCHAR(100) NOT NULL DEFAULT '',
  pg_sex VARCHAR(100) DEFAULT '', pg_suname VARCHAR(100) DEFAULT '', pg_update VARCHAR(100) DEFAULT '',
  pg_upuser VARCHAR(100) DEFAULT '', pg_ymd VARCHAR(100) NOT NULL DEFAULT '',
  PRIMARY KEY (pg_itauto, pg_chart, pg_ibymd, pg_psygubun, pg_ymd)
);
CREATE TABLE IF NOT EXISTS payadded (
  pa_no BIGINT AUTO_INCREMENT PRIMARY KEY, pa_bigup DOUBLE DEFAULT 0, pa_card DOUBLE DEFAULT 0, pa_cash DOUBLE DEFAULT 0,
  pa_cashyong DOUBLE DEFAULT 0, pa_chart VARCHAR(100) DEFAULT '', pa_enctype VARCHAR(100) DEFAULT '',
  pa_etc1 VARCHAR(255) DEFAULT '', pa_etc2 VARCHAR(255) DEFAULT '', pa_etc3 VARCHAR(255) DEFAULT '',
  pa_etc4 VARCHAR(255) DEFAULT '', pa_etc5 VARCHAR(255) DEFAULT '', pa_jiyeok VARCHAR(100) DEFAULT '',
  pa_jumin VARCHAR(100) DEFAULT '', pa_saup VARCHAR(100) DEFAULT '', pa_status VARCHAR(100) DEFAULT '',
  pa_suname VARCHAR(100) DEFAULT '', pa_sunap DOUBLE DEFAULT 0, pa_ymd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS payslist (
  psl_no BIGINT AUTO_INCREMENT PRIMARY KEY, psl_addchasu VARCHAR(100) DEFAULT '', psl_buseo VARCHAR(100) DEFAULT '',
  psl_card DOUBLE DEFAULT 0, psl_cash DOUBLE DEFAULT 0, psl_cashyong DOUBLE DEFAULT 0, psl_chasu VARCHAR(100) DEFAULT '',
  psl_chasuilyun INT DEFAULT 0, psl_daepyo VARCHAR(100) DEFAULT '', psl_damdang VARCHAR(100) DEFAULT '',
  psl_damdangtel VARCHAR(100) DEFAULT '', psl_etc1 VARCHAR(255) DEFAULT '', psl_etc2 VARCHAR(255) DEFAULT '',
  psl_etc3 VARCHAR(255) DEFAULT '', psl_etc4 VARCHAR(255) DEFAULT '', psl_etc5 VARCHAR(255) DEFAULT '',
  psl_eymd VARCHAR(100) DEFAULT '', psl_fymd VARCHAR(100) DEFAULT '', psl_gunsu INT DEFAULT 0,
  psl_jaryo VARCHAR(100) DEFAULT '', psl_jiyeok VARCHAR(100) DEFAULT '', psl_lymd VARCHAR(100) DEFAULT '',
  psl_sangho VARCHAR(100) DEFAULT '', psl_saup VARCHAR(100) DEFAULT '', psl_saupno VARCHAR(100) DEFAULT '',
  psl_sunap DOUBLE DEFAULT 0, psl_symd VARCHAR(100) DEFAULT '', psl_tel VARCHAR(100) DEFAULT '',
  psl_year VARCHAR(100) DEFAULT '', psl_ymd VARCHAR(100) DEFAULT '', psl_yoyangkiho VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS paysubmit (
  ps_bigup DOUBLE DEFAULT 0, ps_card DOUBLE DEFAULT 0, ps_cash DOUBLE DEFAULT 0, ps_cashyong DOUBLE DEFAULT 0,
  ps_chart VARCHAR(100) DEFAULT '', ps_enctype VARCHAR(100) DEFAULT '', ps_etc1 VARCHAR(255) DEFAULT '',
  ps_etc2 VARCHAR(255) DEFAULT '', ps_etc3 VARCHAR(255) DEFAULT '', ps_etc4 VARCHAR(255) DEFAULT '',
  ps_etc5 VARCHAR(255) DEFAULT '', ps_ilyun INT DEFAULT 0, ps_jiyeok VARCHAR(100) DEFAULT '',
  ps_jumin VARCHAR(100) DEFAULT '', ps_no INT NOT NULL DEFAULT 0, ps_pslno BIGINT NOT NULL DEFAULT 0,
  ps_status VARCHAR(100) DEFAULT '', ps_suname VARCHAR(100) DEFAULT '', ps_sunap DOUBLE DEFAULT 0,
  ps_ymd VARCHAR(100) DEFAULT '', ps_yoyangkiho VARCHAR(100) DEFAULT '', PRIMARY KEY (ps_pslno, ps_no)
);
CREATE TABLE IF NOT EXISTS paysubmitlog (
  ps_auto BIGINT AUTO_INCREMENT PRIMARY KEY, ps_computer VARCHAR(100) DEFAULT '', ps_etc1 VARCHAR(255) DEFAULT '',
  ps_etc2 VARCHAR(255) DEFAULT '', ps_etc3 VARCHAR(255) DEFAULT '', ps_etime VARCHAR(100) DEFAULT '',
  ps_eymd VARCHAR(100) DEFAULT '', ps_stime VARCHAR(100) DEFAULT '', ps_symd VARCHAR(100) DEFAULT '',
  ps_user VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS piinformation (
  pi_chk2 VARCHAR(100) DEFAULT '', pi_jumin VARCHAR(100) DEFAULT '', pi_yoyangkiho VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS po (
  po_chart VARCHAR(100) DEFAULT '', po_etc1 VARCHAR(255) DEFAULT '', po_etc2 VARCHAR(255) DEFAULT '',
  po_etc3 VARCHAR(255) DEFAULT '', po_ibymd VARCHAR(100) DEFAULT '', po_indate VARCHAR(100) DEFAULT '',
  po_itgubun VARCHAR(100) DEFAULT '', po_operation VARCHAR(100) DEFAULT '', po_remark TEXT DEFAULT '',
  po_susulymd VARCHAR(100) DEFAULT '', po_update VARCHAR(100) DEFAULT '', po_upuser VARCHAR(100) DEFAULT '',
  po_username VARCHAR(100) DEFAULT '', po_ymd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS post (
  pt_myung VARCHAR(100) DEFAULT '', pt_post VARCHAR(100) DEFAULT '', pt_seq INT DEFAULT 0
);
CREATE TABLE IF NOT EXISTS programjoblog (
  pj_auto BIGINT AUTO_INCREMENT PRIMARY KEY, pj_computer VARCHAR(100) DEFAULT '', pj_date VARCHAR(100) DEFAULT '',
  pj_gubun VARCHAR(100) DEFAULT '', pj_memo TEXT DEFAULT '', pj_program VARCHAR(100) DEFAULT '',
  pj_user VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS programlog (
  pl_auto BIGINT AUTO_INCREMENT PRIMARY KEY, pl_computer VARCHAR(100) DEFAULT '', pl_indate VARCHAR(100) DEFAULT '',
  pl_outdate VARCHAR(100) DEFAULT '', pl_program VARCHAR(100) DEFAULT '', pl_user VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS progressnote (
  prog_chart VARCHAR(100) DEFAULT '', prog_jinchal VARCHAR(100) DEFAULT '', prog_saup VARCHAR(100) DEFAULT '',
  prog_weibgu VARCHAR(100) DEFAULT '', prog_ymd VARCHAR(100) DEFAULT '', prog_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS pstatus (
  ps_auto BIGINT AUTO_INCREMENT PRIMARY KEY, ps_chart VARCHAR(100) DEFAULT '', ps_dc VARCHAR(100) DEFAULT '',
  ps_dccert TEXT DEFAULT '', ps_dcdate VARCHAR(100) DEFAULT '', ps_dcsign BLOB, ps_dcuser VARCHAR(100) DEFAULT '',
  ps_edate VARCHAR(100) DEFAULT '', ps_etc1 VARCHAR(255) DEFAULT '', ps_etc2 VARCHAR(255) DEFAULT '',
  ps_etc3 VARCHAR(255) DEFAULT '', ps_incert TEXT DEFAULT '', ps_indate VARCHAR(100) DEFAULT '',
  ps_index VARCHAR(100) DEFAULT '', ps_insign BLOB, ps_inuser VARCHAR(100) DEFAULT '', ps_sdate VARCHAR(100) DEFAULT '',
  ps_status VARCHAR(100) DEFAULT '', ps_upcert TEXT DEFAULT '', ps_update VARCHAR(100) DEFAULT '', ps_upsign BLOB,
  ps_upuser VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS pt (
  pt_myung VARCHAR(100) DEFAULT '', pt_post VARCHAR(100) DEFAULT '', pt_seq INT DEFAULT 0
);
CREATE TABLE IF NOT EXISTS ptlist (
  pl_chauto BIGINT DEFAULT 0, pl_dc VARCHAR(100) DEFAULT '', pl_myung VARCHAR(100) DEFAULT '',
  pl_ymd VARCHAR(100) DEFAULT '', pl_yscode VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS ptschedule (
  ps_chart VARCHAR(100) DEFAULT '', ps_jinchal VARCHAR(100) DEFAULT '', ps_ymd VARCHAR(100) DEFAULT '',
  ps_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS sd (
  sd_chart VARCHAR(100) DEFAULT '', sd_jinchal VARCHAR(100) DEFAULT '', sd_saup VARCHAR(100) DEFAULT '',
  sd_weibgu VARCHAR(100) DEFAULT '', sd_ymd VARCHAR(100) DEFAULT '', sd_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS setup (
  su_image MEDIUMBLOB, su_kwamok VARCHAR(100) DEFAULT '', su_no VARCHAR(100) DEFAULT '', su_value TEXT DEFAULT ''
);
CREATE TABLE IF NOT EXISTS sjc (
  sjc_chart VARCHAR(100) DEFAULT '', sjc_etc1 VARCHAR(255) DEFAULT '', sjc_etc2 VARCHAR(255) DEFAULT '',
  sjc_etc3 VARCHAR(255) DEFAULT '', sjc_index VARCHAR(100) DEFAULT '', sjc_jc VARCHAR(100) DEFAULT '',
  sjc_rtf TEXT DEFAULT '', PRIMARY KEY (sjc_index, sjc_chart)
);
CREATE TABLE IF NOT EXISTS sk (
  sk_code VARCHAR(100) DEFAULT '', sk_engmyung VARCHAR(100) DEFAULT '', sk_kormyung VARCHAR(100) DEFAULT '',
  sk_ymd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS stayoverlist (
  sol_auto BIGINT AUTO_INCREMENT PRIMARY KEY, sol_chart VARCHAR(100) DEFAULT '', sol_check VARCHAR(100) DEFAULT '',
  sol_dc VARCHAR(100) DEFAULT '', sol_etime VARCHAR(100) DEFAULT '', sol_eymd VARCHAR(100) DEFAULT '',
  sol_gubun VARCHAR(100) DEFAULT '', sol_ibymd VARCHAR(100) DEFAULT '', sol_indate VARCHAR(100) DEFAULT '',
  sol_inuser VARCHAR(100) DEFAULT '', sol_rtime VARCHAR(100) DEFAULT '', sol_rymd VARCHAR(100) DEFAULT '',
  sol_sayu TEXT DEFAULT '', sol_stime VARCHAR(100) DEFAULT '', sol_symd VARCHAR(100) DEFAULT '',
  sol_update VARCHAR(100) DEFAULT '', sol_upuser VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS tj (
  tj_byungsil VARCHAR(100) DEFAULT '', tj_chart VARCHAR(100) DEFAULT '', tj_ibymd VARCHAR(100) DEFAULT '',
  tj_tetime VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS tongjang (
  tj_accname VARCHAR(100) DEFAULT '', tj_account VARCHAR(100) DEFAULT '', tj_bank VARCHAR(100) DEFAULT '',
  tj_chart VARCHAR(100) DEFAULT '', tj_inkumak DOUBLE DEFAULT 0, tj_inname VARCHAR(100) DEFAULT '',
  tj_snauto BIGINT DEFAULT 0, tj_ymd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS trustdisease (
  td_chart VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS trustlist (
  tl_auto BIGINT AUTO_INCREMENT PRIMARY KEY, tl_chart VARCHAR(100) DEFAULT '', tl_jinchal VARCHAR(100) DEFAULT '',
  tl_saup VARCHAR(100) DEFAULT '', tl_ymd VARCHAR(100) DEFAULT '', tl_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS trustmemo (
  tm_chart VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS trusttreatment (
  tt_chart VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS vs (
  vs_chart VARCHAR(100) DEFAULT '', vs_hosil VARCHAR(100) DEFAULT '', vs_ibymd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS wj (
  wj_birthday VARCHAR(100) DEFAULT '', wj_black VARCHAR(100) DEFAULT '', wj_bunji VARCHAR(100) DEFAULT '',
  wj_chamgo TEXT DEFAULT '', wj_chart VARCHAR(100) DEFAULT '', wj_csuname VARCHAR(100) DEFAULT '',
  wj_enctype VARCHAR(100) DEFAULT '', wj_etc3 VARCHAR(255) DEFAULT '', wj_etc6 VARCHAR(255) DEFAULT '',
  wj_etc8 VARCHAR(255) DEFAULT '', wj_fymd VARCHAR(100) DEFAULT '', wj_hptel VARCHAR(100) DEFAULT '',
  wj_jinchal VARCHAR(100) DEFAULT '', wj_jumin VARCHAR(100) DEFAULT '', wj_juso TEXT DEFAULT '',
  wj_lymd VARCHAR(100) DEFAULT '', wj_mansung VARCHAR(100) DEFAULT '', wj_post VARCHAR(100) DEFAULT '',
  wj_ptseq VARCHAR(100) DEFAULT '', wj_sex VARCHAR(100) DEFAULT '', wj_suname VARCHAR(100) DEFAULT '',
  wj_tel VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS xr (
  xr_chart VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS yj (
  jk_kormyung VARCHAR(100) DEFAULT '', ys_code VARCHAR(100) DEFAULT '', ys_hcode VARCHAR(100) DEFAULT '',
  ys_mcode VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS yk (
  yk_auto BIGINT AUTO_INCREMENT PRIMARY KEY, yk_cancelcert TEXT DEFAULT '', yk_canceldate VARCHAR(100) DEFAULT '',
  yk_canceluser VARCHAR(100) DEFAULT '', yk_chart VARCHAR(100) DEFAULT '', yk_check VARCHAR(100) DEFAULT '',
  yk_chojin VARCHAR(100) DEFAULT '', yk_dc VARCHAR(100) DEFAULT '', yk_dccert TEXT DEFAULT '',
  yk_dcdate VARCHAR(100) DEFAULT '', yk_dcuser VARCHAR(100) DEFAULT '', yk_dtime VARCHAR(100) DEFAULT '',
  yk_dymd VARCHAR(100) DEFAULT '', yk_etc1 VARCHAR(255) DEFAULT '', yk_etc2 VARCHAR(255) DEFAULT '',
  yk_etc3 VARCHAR(255) DEFAULT '', yk_gubun VARCHAR(100) DEFAULT '', yk_hptel VARCHAR(100) DEFAULT '',
  yk_jinchal VARCHAR(100) DEFAULT '', yk_jumin VARCHAR(100) DEFAULT '', yk_juso TEXT DEFAULT '', yk_rtf TEXT DEFAULT '',
  yk_sayu TEXT DEFAULT '', yk_sayucode VARCHAR(100) DEFAULT '', yk_sayugubun VARCHAR(100) DEFAULT '',
  yk_sebujuso TEXT DEFAULT '', yk_suname VARCHAR(100) DEFAULT '', yk_username VARCHAR(100) DEFAULT '',
  yk_ykname VARCHAR(100) DEFAULT '', yk_yktime VARCHAR(100) DEFAULT '', yk_ykymd VARCHAR(100) DEFAULT '',
  yk_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS ys (
  ys_code VARCHAR(100) DEFAULT '', ys_hmcode VARCHAR(100) DEFAULT '', ys_ilto DOUBLE DEFAULT 0,
  ys_jungji VARCHAR(100) DEFAULT '', ys_sutakgu VARCHAR(100) DEFAULT '', ys_yakgu VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS zhrt0010 (
  emp_code VARCHAR(100) DEFAULT '', emp_key VARCHAR(255) NOT NULL PRIMARY KEY, emp_name VARCHAR(100) DEFAULT '',
  emp_dept VARCHAR(100) DEFAULT '', emp_enddate VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS hsk LIKE sk;
CREATE TABLE IF NOT EXISTS hmd LIKE md;
CREATE TABLE IF NOT EXISTS hyj LIKE yj;
CREATE TABLE IF NOT EXISTS hwj LIKE wj;
CREATE TABLE IF NOT EXISTS hsjc LIKE sjc;
CREATE TABLE IF NOT EXISTS hjk LIKE jk;
CREATE TABLE IF NOT EXISTS hbr LIKE br;
CREATE TABLE IF NOT EXISTS gd01 (
  gd_auto BIGINT AUTO_INCREMENT PRIMARY KEY, gd_chart VARCHAR(100) DEFAULT '', gd_dc VARCHAR(100) DEFAULT '',
  gd_gubun VARCHAR(100) DEFAULT '', gd_jinchal VARCHAR(100) DEFAULT '', gd_jrauto BIGINT DEFAULT 0,
  gd_jumin VARCHAR(100) DEFAULT '', gd_jupchk VARCHAR(100) DEFAULT '', gd_okchk VARCHAR(100) DEFAULT '',
  gd_saup VARCHAR(100) DEFAULT '', gd_sebugubun VARCHAR(100) DEFAULT '', gd_weibgu VARCHAR(100) DEFAULT '',
  gd_ymd VARCHAR(100) DEFAULT '', gd_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS gd02 LIKE gd01;
CREATE TABLE IF NOT EXISTS gd03 LIKE gd01;
CREATE TABLE IF NOT EXISTS gd04 LIKE gd01;
CREATE TABLE IF NOT EXISTS gd05 LIKE gd01;
CREATE TABLE IF NOT EXISTS gd09 LIKE gd01;
CREATE TABLE IF NOT EXISTS gd20 LIKE gd01;
CREATE TABLE IF NOT EXISTS gd22 LIKE gd01;
CREATE TABLE IF NOT EXISTS gd23 LIKE gd01;
CREATE TABLE IF NOT EXISTS hgd01 LIKE gd01;
CREATE TABLE IF NOT EXISTS hgd02 LIKE gd01;
CREATE TABLE IF NOT EXISTS hgd03 LIKE gd01;
CREATE TABLE IF NOT EXISTS hgd04 LIKE gd01;

USE cs2002log;
CREATE TABLE IF NOT EXISTS yklog LIKE cs2002.yk;
CREATE TABLE IF NOT EXISTS chartmovinglog (
  cml_auto BIGINT AUTO_INCREMENT PRIMARY KEY, cml_etc1 VARCHAR(255) DEFAULT '', cml_etc2 VARCHAR(255) DEFAULT '',
  cml_etc3 VARCHAR(255) DEFAULT '', cml_etc4 VARCHAR(255) DEFAULT '', cml_etc5 VARCHAR(255) DEFAULT '',
  cml_logcomputer VARCHAR(100) DEFAULT '', cml_logdate VARCHAR(100) DEFAULT '', cml_loginfo TEXT DEFAULT '',
  cml_loguser VARCHAR(100) DEFAULT '', cml_nchart VARCHAR(100) DEFAULT '', cml_nname VARCHAR(100) DEFAULT '',
  cml_ochart VARCHAR(100) DEFAULT '', cml_oname VARCHAR(100) DEFAULT ''
);

USE tabletemplate;
CREATE TABLE IF NOT EXISTS jinryo_jr (
  jr_auto BIGINT AUTO_INCREMENT PRIMARY KEY, jr_age INT DEFAULT 0, jr_bigupyeo DOUBLE DEFAULT 0,
  jr_birthday VARCHAR(100) DEFAULT '', jr_bohungubun VARCHAR(100) DEFAULT '', jr_bon DOUBLE DEFAULT 0,
  jr_caltext TEXT DEFAULT '', jr_chart VARCHAR(100) DEFAULT '', jr_chktime VARCHAR(100) DEFAULT '',
  jr_chojae VARCHAR(100) DEFAULT '', jr_chong DOUBLE DEFAULT 0, jr_chongto DOUBLE DEFAULT 0, jr_chung DOUBLE DEFAULT 0,
  jr_dc VARCHAR(100) DEFAULT '', jr_dccert TEXT DEFAULT '', jr_dcdate VARCHAR(100) DEFAULT '', jr_dcsign BLOB,
  jr_dcuser VARCHAR(100) DEFAULT '', jr_dd VARCHAR(100) DEFAULT '', jr_disnumber VARCHAR(100) DEFAULT '',
  jr_doccert TEXT DEFAULT '', jr_docdate VARCHAR(100) DEFAULT '', jr_docsign BLOB, jr_docuser VARCHAR(100) DEFAULT '',
  jr_enctype VARCHAR(100) DEFAULT '', jr_etc1 VARCHAR(255) DEFAULT '', jr_etc10 VARCHAR(255) DEFAULT '',
  jr_etc11 VARCHAR(255) DEFAULT '', jr_etc12 VARCHAR(255) DEFAULT '', jr_etc13 VARCHAR(255) DEFAULT '',
  jr_etc14 VARCHAR(255) DEFAULT '', jr_etc15 VARCHAR(255) DEFAULT '', jr_etc2 VARCHAR(255) DEFAULT '',
  jr_etc3 VARCHAR(255) DEFAULT '', jr_etc4 VARCHAR(255) DEFAULT '', jr_etc5 VARCHAR(255) DEFAULT '',
  jr_etc6 VARCHAR(255) DEFAULT '', jr_etc7 VARCHAR(255) DEFAULT '', jr_etc8 VARCHAR(255) DEFAULT '',
  jr_etc9 VARCHAR(255) DEFAULT '', jr_gigan DOUBLE DEFAULT 0, jr_gongdong VARCHAR(100) DEFAULT '',
  jr_gongje VARCHAR(100) DEFAULT '', jr_gongsang VARCHAR(100) DEFAULT '', jr_gyobu DOUBLE DEFAULT 0,
  jr_incert TEXT DEFAULT '', jr_indate VARCHAR(100) DEFAULT '', jr_insign BLOB, jr_jinchal VARCHAR(100) DEFAULT '',
  jr_jongbl VARCHAR(100) DEFAULT '', jr_jumin VARCHAR(100) DEFAULT '', jr_jungno VARCHAR(100) DEFAULT '',
  jr_jy VARCHAR(100) DEFAULT '', jr_kwamok VARCHAR(100) DEFAULT '', jr_np VARCHAR(100) DEFAULT '',
  jr_piboname VARCHAR(100) DEFAULT '', jr_saup VARCHAR(100) DEFAULT '', jr_saupkiho VARCHAR(100) DEFAULT '',
  jr_sex VARCHAR(100) DEFAULT '', jr_simsa VARCHAR(100) DEFAULT '', jr_sisulkiho VARCHAR(100) DEFAULT '',
  jr_sjgubun VARCHAR(100) DEFAULT '', jr_sjhuhyu VARCHAR(100) DEFAULT '', jr_skcode VARCHAR(100) DEFAULT '',
  jr_skkwamok VARCHAR(100) DEFAULT '', jr_stat VARCHAR(100) DEFAULT '', jr_suname VARCHAR(100) DEFAULT '',
  jr_techongto DOUBLE DEFAULT 0, jr_time VARCHAR(100) DEFAULT '', jr_toyak DOUBLE DEFAULT 0, jr_upcert TEXT DEFAULT '',
  jr_update VARCHAR(100) DEFAULT '', jr_upsign BLOB, jr_upuser VARCHAR(100) DEFAULT '',
  jr_username VARCHAR(100) DEFAULT '', jr_vcode VARCHAR(100) DEFAULT '', jr_weibgu VARCHAR(100) DEFAULT '',
  jr_yewe VARCHAR(100) DEFAULT '', jr_ymd VARCHAR(100) DEFAULT '', jr_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS jinryo_js (
  js_chart VARCHAR(100) DEFAULT '', js_dd VARCHAR(100) DEFAULT '', js_dockind VARCHAR(100) DEFAULT '',
  js_docmeonheo VARCHAR(100) DEFAULT '', js_dup INT DEFAULT 0, js_etc1 VARCHAR(255) DEFAULT '',
  js_etc10 VARCHAR(255) DEFAULT '', js_etc2 VARCHAR(255) DEFAULT '', js_etc3 VARCHAR(255) DEFAULT '',
  js_etc4 VARCHAR(255) DEFAULT '', js_etc5 VARCHAR(255) DEFAULT '', js_etc6 VARCHAR(255) DEFAULT '',
  js_etc7 VARCHAR(255) DEFAULT '', js_etc8 VARCHAR(255) DEFAULT '', js_etc9 VARCHAR(255) DEFAULT '',
  js_ibymd VARCHAR(100) DEFAULT '', js_indate VARCHAR(100) DEFAULT '', js_jinchal VARCHAR(100) DEFAULT '',
  js_jrauto BIGINT DEFAULT 0, js_kwamok VARCHAR(100) DEFAULT '', js_part VARCHAR(100) DEFAULT '',
  js_result VARCHAR(100) DEFAULT '', js_sanghae VARCHAR(100) DEFAULT '', js_saup VARCHAR(100) DEFAULT '',
  js_skcode VARCHAR(100) DEFAULT '', js_specialcode VARCHAR(100) DEFAULT '', js_symd VARCHAR(100) DEFAULT '',
  js_username VARCHAR(100) DEFAULT '', js_weibgu VARCHAR(100) DEFAULT '', js_ymd VARCHAR(100) DEFAULT '',
  js_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS jinryo_jc (
  jc_chamgo TEXT DEFAULT '', jc_chart VARCHAR(100) DEFAULT '', jc_chgubun VARCHAR(100) DEFAULT '',
  jc_dd VARCHAR(100) DEFAULT '', jc_dup INT DEFAULT 0, jc_etc1 VARCHAR(255) DEFAULT '', jc_etc2 VARCHAR(255) DEFAULT '',
  jc_etc3 VARCHAR(255) DEFAULT '', jc_etc4 VARCHAR(255) DEFAULT '', jc_etc5 VARCHAR(255) DEFAULT '',
  jc_indate VARCHAR(100) DEFAULT '', jc_jinchal VARCHAR(100) DEFAULT '', jc_jrauto BIGINT DEFAULT 0,
  jc_jydup INT DEFAULT 0, jc_saup VARCHAR(100) DEFAULT '', jc_spcode VARCHAR(100) DEFAULT '',
  jc_spgubun VARCHAR(100) DEFAULT '', jc_username VARCHAR(100) DEFAULT '', jc_weibgu VARCHAR(100) DEFAULT '',
  jc_ymd VARCHAR(100) DEFAULT '', jc_yscode VARCHAR(100) DEFAULT '', jc_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS jinryo_jy (
  jy_auto BIGINT AUTO_INCREMENT PRIMARY KEY, jy_actcert TEXT DEFAULT '', jy_actdate VARCHAR(100) DEFAULT '',
  jy_actsign BLOB, jy_actuser VARCHAR(100) DEFAULT '', jy_bcode VARCHAR(100) DEFAULT '', jy_bilto DOUBLE DEFAULT 0,
  jy_bs VARCHAR(100) DEFAULT '', jy_chamgo TEXT DEFAULT '', jy_changed VARCHAR(100) DEFAULT '',
  jy_changeymd VARCHAR(100) DEFAULT '', jy_chart VARCHAR(100) DEFAULT '', jy_chgubun VARCHAR(100) DEFAULT '',
  jy_chongto DOUBLE DEFAULT 0, jy_danga DOUBLE DEFAULT 0, jy_dc VARCHAR(100) DEFAULT '', jy_dccert TEXT DEFAULT '',
  jy_dcdate VARCHAR(100) DEFAULT '', jy_dcsign BLOB, jy_dcuser VARCHAR(100) DEFAULT '', jy_dd VARCHAR(100) DEFAULT '',
  jy_dilto DOUBLE DEFAULT 0, jy_doccert TEXT DEFAULT '', jy_docdate VARCHAR(100) DEFAULT '', jy_docsign BLOB,
  jy_docuser VARCHAR(100) DEFAULT '', jy_dpcode VARCHAR(100) DEFAULT '', jy_dpgubun VARCHAR(100) DEFAULT '',
  jy_dup INT DEFAULT 0, jy_durnumber VARCHAR(100) DEFAULT '', jy_etc1 VARCHAR(255) DEFAULT '',
  jy_etc10 VARCHAR(255) DEFAULT '', jy_etc11 VARCHAR(255) DEFAULT '', jy_etc12 VARCHAR(255) DEFAULT '',
  jy_etc13 VARCHAR(255) DEFAULT '', jy_etc14 VARCHAR(255) DEFAULT '', jy_etc15 VARCHAR(255) DEFAULT '',
  jy_etc16 VARCHAR(255) DEFAULT '', jy_etc17 VARCHAR(255) DEFAULT '', jy_etc18 VARCHAR(255) DEFAULT '',
  jy_etc19 VARCHAR(255) DEFAULT '', jy_etc2 VARCHAR(255) DEFAULT '', jy_etc20 VARCHAR(255) DEFAULT '',
  jy_etc3 VARCHAR(255) DEFAULT '', jy_etc4 VARCHAR(255) DEFAULT '', jy_etc5 VARCHAR(255) DEFAULT '',
  jy_etc6 VARCHAR(255) DEFAULT '', jy_etc7 VARCHAR(255) DEFAULT '', jy_etc8 VARCHAR(255) DEFAULT '',
  jy_etc9 VARCHAR(255) DEFAULT '', jy_extendcode VARCHAR(100) DEFAULT '', jy_giwang VARCHAR(100) DEFAULT '',
  jy_gschk VARCHAR(100) DEFAULT '', jy_gu VARCHAR(100) DEFAULT '', jy_gumymd VARCHAR(100) DEFAULT '',
  jy_gyobu DOUBLE DEFAULT 0, jy_haesu DOUBLE DEFAULT 0, jy_hcode VARCHAR(100) DEFAULT '', jy_htoyak DOUBLE DEFAULT 0,
  jy_ilto DOUBLE DEFAULT 0, jy_incert TEXT DEFAULT '', jy_insign BLOB, jy_jcode VARCHAR(100) DEFAULT '',
  jy_jinchal VARCHAR(100) DEFAULT '', jy_jrauto BIGINT DEFAULT 0, jy_jumsu DOUBLE DEFAULT 0, jy_kumak DOUBLE DEFAULT 0,
  jy_lilto DOUBLE DEFAULT 0, jy_mcauto BIGINT DEFAULT 0, jy_mcode VARCHAR(100) DEFAULT '', jy_milto DOUBLE DEFAULT 0,
  jy_myung VARCHAR(100) DEFAULT '', jy_oauto BIGINT DEFAULT 0, jy_ochamgo TEXT DEFAULT '', jy_ochongto DOUBLE DEFAULT 0,
  jy_odpcode VARCHAR(100) DEFAULT '', jy_odpgubun VARCHAR(100) DEFAULT '', jy_oextendcode VARCHAR(100) DEFAULT '',
  jy_ogiwang VARCHAR(100) DEFAULT '', jy_ogonghyu VARCHAR(100) DEFAULT '', jy_ogschk VARCHAR(100) DEFAULT '',
  jy_ogu VARCHAR(100) DEFAULT '', jy_ohaesu DOUBLE DEFAULT 0, jy_oilto DOUBLE DEFAULT 0,
  jy_orderchongto VARCHAR(100) DEFAULT '', jy_orderday VARCHAR(100) DEFAULT '', jy_ordernumber VARCHAR(100) DEFAULT '',
  jy_osend VARCHAR(100) DEFAULT '', jy_osimya VARCHAR(100) DEFAULT '', jy_ostat VARCHAR(100) DEFAULT '',
  jy_owecode VARCHAR(100) DEFAULT '', jy_oyongbup VARCHAR(100) DEFAULT '', jy_pucert TEXT DEFAULT '',
  jy_pudate VARCHAR(100) DEFAULT '', jy_pusign BLOB, jy_puuser VARCHAR(100) DEFAULT '', jy_rilto DOUBLE DEFAULT 0,
  jy_saup VARCHAR(100) DEFAULT '', jy_send VARCHAR(100) DEFAULT '', jy_simya VARCHAR(100) DEFAULT '',
  jy_sutakkiho VARCHAR(100) DEFAULT '', jy_tewonyak VARCHAR(100) DEFAULT '', jy_upcert TEXT DEFAULT '', jy_upsign BLOB,
  jy_upuser VARCHAR(100) DEFAULT '', jy_username VARCHAR(100) DEFAULT '', jy_wecode VARCHAR(100) DEFAULT '',
  jy_weibgu VARCHAR(100) DEFAULT '', jy_ybchasu VARCHAR(100) DEFAULT '', jy_ymd VARCHAR(100) DEFAULT '',
  jy_yongbup VARCHAR(100) DEFAULT '', jy_yscode VARCHAR(100) DEFAULT '', jy_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS jinryo_jn (
  jn_chart VARCHAR(100) DEFAULT '', jn_enctype VARCHAR(100) DEFAULT '', jn_jinchal VARCHAR(100) DEFAULT '',
  jn_jongbl VARCHAR(100) DEFAULT '', jn_jumin VARCHAR(100) DEFAULT '', jn_jungno VARCHAR(100) DEFAULT '',
  jn_piboname VARCHAR(100) DEFAULT '', jn_saup VARCHAR(100) DEFAULT '', jn_saupkiho VARCHAR(100) DEFAULT '',
  jn_suname VARCHAR(100) DEFAULT '', jn_username VARCHAR(100) DEFAULT '', jn_weibgu VARCHAR(100) DEFAULT '',
  jn_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS jinryo_kb (
  kb_chart VARCHAR(100) DEFAULT '', kb_chongto DOUBLE DEFAULT 0, kb_dd VARCHAR(100) DEFAULT '',
  kb_etc1 VARCHAR(255) DEFAULT '', kb_etc2 VARCHAR(255) DEFAULT '', kb_etc3 VARCHAR(255) DEFAULT '',
  kb_etc4 VARCHAR(255) DEFAULT '', kb_etc5 VARCHAR(255) DEFAULT '', kb_gigan DOUBLE DEFAULT 0, kb_gyobu DOUBLE DEFAULT 0,
  kb_indate VARCHAR(100) DEFAULT '', kb_jinchal VARCHAR(100) DEFAULT '', kb_jrauto BIGINT DEFAULT 0,
  kb_saup VARCHAR(100) DEFAULT '', kb_weibgu VARCHAR(100) DEFAULT '', kb_ymd VARCHAR(100) DEFAULT '',
  kb_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS jinryo_sy (
  sy_bcode VARCHAR(100) DEFAULT '', sy_bilto DOUBLE DEFAULT 0, sy_bs VARCHAR(100) DEFAULT '', sy_chamgo TEXT DEFAULT '',
  sy_changeymd VARCHAR(100) DEFAULT '', sy_chart VARCHAR(100) DEFAULT '', sy_chongto DOUBLE DEFAULT 0,
  sy_danga DOUBLE DEFAULT 0, sy_dc VARCHAR(100) DEFAULT '', sy_dccert TEXT DEFAULT '', sy_dcdate VARCHAR(100) DEFAULT '',
  sy_dcsign BLOB, sy_dcuser VARCHAR(100) DEFAULT '', sy_dd VARCHAR(100) DEFAULT '',
  sy_deletetime VARCHAR(100) DEFAULT '', sy_deleteuser VARCHAR(100) DEFAULT '', sy_dilto DOUBLE DEFAULT 0,
  sy_doccert TEXT DEFAULT '', sy_docdate VARCHAR(100) DEFAULT '', sy_docsign BLOB, sy_docuser VARCHAR(100) DEFAULT '',
  sy_dpgubun VARCHAR(100) DEFAULT '', sy_dup INT DEFAULT 0, sy_etc1 VARCHAR(255) DEFAULT '',
  sy_etc10 VARCHAR(255) DEFAULT '', sy_etc2 VARCHAR(255) DEFAULT '', sy_etc3 VARCHAR(255) DEFAULT '',
  sy_etc4 VARCHAR(255) DEFAULT '', sy_etc5 VARCHAR(255) DEFAULT '', sy_etc6 VARCHAR(255) DEFAULT '',
  sy_etc7 VARCHAR(255) DEFAULT '', sy_etc8 VARCHAR(255) DEFAULT '', sy_etc9 VARCHAR(255) DEFAULT '',
  sy_extendcode VARCHAR(100) DEFAULT '', sy_giwang VARCHAR(100) DEFAULT '', sy_gschk VARCHAR(100) DEFAULT '',
  sy_gu VARCHAR(100) DEFAULT '', sy_gubun VARCHAR(100) DEFAULT '', sy_gumymd VARCHAR(100) DEFAULT '',
  sy_gyobu DOUBLE DEFAULT 0, sy_haesu DOUBLE DEFAULT 0, sy_hcode VARCHAR(100) DEFAULT '', sy_htoyak DOUBLE DEFAULT 0,
  sy_ilto DOUBLE DEFAULT 0, sy_incert TEXT DEFAULT '', sy_insign BLOB, sy_jcode VARCHAR(100) DEFAULT '',
  sy_jinchal VARCHAR(100) DEFAULT '', sy_jumsu DOUBLE DEFAULT 0, sy_jyauto BIGINT DEFAULT 0, sy_kumak DOUBLE DEFAULT 0,
  sy_lilto DOUBLE DEFAULT 0, sy_mcode VARCHAR(100) DEFAULT '', sy_milto DOUBLE DEFAULT 0,
  sy_myung VARCHAR(100) DEFAULT '', sy_ochamgo TEXT DEFAULT '', sy_ochongto DOUBLE DEFAULT 0,
  sy_odpcode VARCHAR(100) DEFAULT '', sy_odpgubun VARCHAR(100) DEFAULT '', sy_oextendcode VARCHAR(100) DEFAULT '',
  sy_ogiwang VARCHAR(100) DEFAULT '', sy_ogonghyu VARCHAR(100) DEFAULT '', sy_ogschk VARCHAR(100) DEFAULT '',
  sy_ogu VARCHAR(100) DEFAULT '', sy_ohaesu DOUBLE DEFAULT 0, sy_oilto DOUBLE DEFAULT 0,
  sy_osend VARCHAR(100) DEFAULT '', sy_osimya VARCHAR(100) DEFAULT '', sy_ostat VARCHAR(100) DEFAULT '',
  sy_owecode VARCHAR(100) DEFAULT '', sy_oyongbup VARCHAR(100) DEFAULT '', sy_rilto DOUBLE DEFAULT 0,
  sy_saup VARCHAR(100) DEFAULT '', sy_send VARCHAR(100) DEFAULT '', sy_simya VARCHAR(100) DEFAULT '',
  sy_sutakgu VARCHAR(100) DEFAULT '', sy_sutakkiho VARCHAR(100) DEFAULT '', sy_time VARCHAR(100) DEFAULT '',
  sy_upcert TEXT DEFAULT '', sy_upsign BLOB, sy_username VARCHAR(100) DEFAULT '', sy_wecode VARCHAR(100) DEFAULT '',
  sy_weibgu VARCHAR(100) DEFAULT '', sy_ybchasu VARCHAR(100) DEFAULT '', sy_ymd VARCHAR(100) DEFAULT '',
  sy_yongbup VARCHAR(100) DEFAULT '', sy_yscode VARCHAR(100) DEFAULT '', sy_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS support_ch (
  ch_auto BIGINT AUTO_INCREMENT PRIMARY KEY, ch_chart VARCHAR(100) DEFAULT '', ch_dc VARCHAR(100) DEFAULT '',
  ch_dup1 INT DEFAULT 0, ch_gdauto BIGINT DEFAULT 0, ch_gubun VARCHAR(100) DEFAULT '', ch_ilto DOUBLE DEFAULT 0,
  ch_jinchal VARCHAR(100) DEFAULT '', ch_jrauto BIGINT DEFAULT 0, ch_jyauto BIGINT DEFAULT 0,
  ch_myung VARCHAR(100) DEFAULT '', ch_saup VARCHAR(100) DEFAULT '', ch_sebugubun VARCHAR(100) DEFAULT '',
  ch_sutakchk VARCHAR(100) DEFAULT '', ch_weibgu VARCHAR(100) DEFAULT '', ch_ymd VARCHAR(100) DEFAULT '',
  ch_yscode VARCHAR(100) DEFAULT '', ch_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS support_la (
  la_chauto BIGINT DEFAULT 0, la_etc2 VARCHAR(255) DEFAULT '', la_gdauto BIGINT DEFAULT 0, la_jyauto BIGINT DEFAULT 0,
  la_key VARCHAR(255) DEFAULT '', la_yscode VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS support_ls (
  ls_key VARCHAR(255) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS sunap_sn (
  sn_auto BIGINT AUTO_INCREMENT PRIMARY KEY, sn_all100 DOUBLE DEFAULT 0, sn_bchung DOUBLE DEFAULT 0,
  sn_bigupkumak DOUBLE DEFAULT 0, sn_boninkumak DOUBLE DEFAULT 0, sn_card DOUBLE DEFAULT 0, sn_cash DOUBLE DEFAULT 0,
  sn_cashyonggubun VARCHAR(100) DEFAULT '', sn_cashyongkumak DOUBLE DEFAULT 0, sn_cashyongnum VARCHAR(100) DEFAULT '',
  sn_chamgo TEXT DEFAULT '', sn_chart VARCHAR(100) DEFAULT '', sn_chongkumak DOUBLE DEFAULT 0,
  sn_chungkumak DOUBLE DEFAULT 0, sn_daebulkumak DOUBLE DEFAULT 0, sn_dckumak DOUBLE DEFAULT 0,
  sn_dcsayu TEXT DEFAULT '', sn_drugmargin DOUBLE DEFAULT 0, sn_etc1 DOUBLE DEFAULT 0, sn_etc11 VARCHAR(255) DEFAULT '',
  sn_etc2 DOUBLE DEFAULT 0, sn_etc3 VARCHAR(255) DEFAULT '', sn_etc4 DOUBLE DEFAULT 0, sn_etc5 DOUBLE DEFAULT 0,
  sn_etc6 VARCHAR(255) DEFAULT '', sn_etc7 VARCHAR(255) DEFAULT '', sn_fymd VARCHAR(100) DEFAULT '',
  sn_hbkumak DOUBLE DEFAULT 0, sn_hbymd VARCHAR(100) DEFAULT '', sn_jangkumak DOUBLE DEFAULT 0,
  sn_jinchal VARCHAR(100) DEFAULT '', sn_kicard DOUBLE DEFAULT 0, sn_kicash DOUBLE DEFAULT 0,
  sn_kicashyong DOUBLE DEFAULT 0, sn_kidc DOUBLE DEFAULT 0, sn_kihb DOUBLE DEFAULT 0, sn_kimisu DOUBLE DEFAULT 0,
  sn_kumak1 DOUBLE DEFAULT 0, sn_lymd VARCHAR(100) DEFAULT '', sn_magamgu VARCHAR(100) DEFAULT '',
  sn_memoment TEXT DEFAULT '', sn_misukumak DOUBLE DEFAULT 0, sn_misusayu TEXT DEFAULT '',
  sn_num1 VARCHAR(100) DEFAULT '', sn_num2 VARCHAR(100) DEFAULT '', sn_number BIGINT DEFAULT 0,
  sn_sanghankumak DOUBLE DEFAULT 0, sn_saup VARCHAR(100) DEFAULT '', sn_saupno VARCHAR(100) DEFAULT '',
  sn_schong DOUBLE DEFAULT 0, sn_sinbunnum VARCHAR(100) DEFAULT '', sn_sunapgu VARCHAR(100) DEFAULT '',
  sn_tongyn VARCHAR(100) DEFAULT '', sn_username VARCHAR(100) DEFAULT '', sn_weibgu VARCHAR(100) DEFAULT '',
  sn_wonsunapkumak DOUBLE DEFAULT 0, sn_ymd VARCHAR(100) DEFAULT '', sn_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS sunap_sl (
  sl_cdanga DOUBLE DEFAULT 0, sl_chongto DOUBLE DEFAULT 0, sl_danga DOUBLE DEFAULT 0, sl_drugmargin DOUBLE DEFAULT 0,
  sl_gasan DOUBLE DEFAULT 0, sl_gu VARCHAR(100) DEFAULT '', sl_haesu DOUBLE DEFAULT 0, sl_hcode VARCHAR(100) DEFAULT '',
  sl_htoyak DOUBLE DEFAULT 0, sl_ilto DOUBLE DEFAULT 0, sl_kumak DOUBLE DEFAULT 0, sl_mcode VARCHAR(100) DEFAULT '',
  sl_mdanga DOUBLE DEFAULT 0, sl_seq INT DEFAULT 0, sl_snauto BIGINT DEFAULT 0, sl_wecode VARCHAR(100) DEFAULT '',
  sl_yakgu VARCHAR(100) DEFAULT '', sl_ycode VARCHAR(100) DEFAULT '', sl_yscode VARCHAR(100) DEFAULT '',
  sl_ysgu VARCHAR(100) DEFAULT '', sl_ysmyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS sunap_st (
  st_daebul VARCHAR(100) DEFAULT '', st_sanghan VARCHAR(100) DEFAULT '', st_snauto BIGINT DEFAULT 0
);
CREATE TABLE IF NOT EXISTS sunap_sb (
  sb_auto BIGINT AUTO_INCREMENT PRIMARY KEY, sb_snauto BIGINT DEFAULT 0, sb_ymd VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS history_d (
  dd_basis VARCHAR(100) DEFAULT '', dd_chamgo TEXT DEFAULT '', dd_chart VARCHAR(100) DEFAULT '',
  dd_chim VARCHAR(100) DEFAULT '', dd_chojae VARCHAR(100) DEFAULT '', dd_chongto VARCHAR(100) DEFAULT '',
  dd_code VARCHAR(100) DEFAULT '', dd_dup INT DEFAULT 0, dd_etc1 VARCHAR(255) DEFAULT '',
  dd_etc2 VARCHAR(255) DEFAULT '', dd_etc3 VARCHAR(255) DEFAULT '', dd_etc4 VARCHAR(255) DEFAULT '',
  dd_etc5 VARCHAR(255) DEFAULT '', dd_gubun VARCHAR(100) DEFAULT '', dd_gupyeo VARCHAR(100) DEFAULT '',
  dd_gyobu VARCHAR(100) DEFAULT '', dd_haesu VARCHAR(100) DEFAULT '', dd_hcode VARCHAR(100) DEFAULT '',
  dd_hyul1 VARCHAR(100) DEFAULT '', dd_hyul2 VARCHAR(100) DEFAULT '', dd_hyul3 VARCHAR(100) DEFAULT '',
  dd_ibymd VARCHAR(100) DEFAULT '', dd_ilto VARCHAR(100) DEFAULT '', dd_jinchal VARCHAR(100) DEFAULT '',
  dd_mcode VARCHAR(100) DEFAULT '', dd_mcseq INT DEFAULT 0, dd_myung VARCHAR(100) DEFAULT '',
  dd_saup VARCHAR(100) DEFAULT '', dd_secode VARCHAR(100) DEFAULT '', dd_seq INT DEFAULT 0,
  dd_username VARCHAR(100) DEFAULT '', dd_weibgu VARCHAR(100) DEFAULT '', dd_yewe VARCHAR(100) DEFAULT '',
  dd_ymd VARCHAR(100) DEFAULT '', dd_yongbup VARCHAR(100) DEFAULT '', dd_yuhyung VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS phamsub (
  pl_chart VARCHAR(100) DEFAULT '', pl_gdauto BIGINT DEFAULT 0
);
CREATE TABLE IF NOT EXISTS jinryo_ji LIKE jinryo_jy;
CREATE TABLE IF NOT EXISTS hsupport_hch LIKE support_ch;
CREATE TABLE IF NOT EXISTS hhistory_hd LIKE history_d;
CREATE TABLE IF NOT EXISTS hjinryo_jr LIKE jinryo_jr;
CREATE TABLE IF NOT EXISTS hjinryo_js LIKE jinryo_js;
CREATE TABLE IF NOT EXISTS hjinryo_jc LIKE jinryo_jc;
CREATE TABLE IF NOT EXISTS hjinryo_jy LIKE jinryo_jy;
CREATE TABLE IF NOT EXISTS hjinryo_jn LIKE jinryo_jn;
CREATE TABLE IF NOT EXISTS hjinryo_kb LIKE jinryo_kb;
CREATE TABLE IF NOT EXISTS hjinryo_sy LIKE jinryo_sy;
CREATE TABLE IF NOT EXISTS hjinryo_ji LIKE jinryo_jy;
CREATE TABLE IF NOT EXISTS chung_cjr LIKE jinryo_jr;
CREATE TABLE IF NOT EXISTS chung_cjs LIKE jinryo_js;
CREATE TABLE IF NOT EXISTS chung_cjc LIKE jinryo_jc;
CREATE TABLE IF NOT EXISTS chung_cjy LIKE jinryo_jy;
CREATE TABLE IF NOT EXISTS chung_cjn LIKE jinryo_jn;
CREATE TABLE IF NOT EXISTS chung_ckb LIKE jinryo_kb;
CREATE TABLE IF NOT EXISTS chung_js LIKE jinryo_js;
CREATE TABLE IF NOT EXISTS hchung_cjr LIKE jinryo_jr;
CREATE TABLE IF NOT EXISTS hchung_cjs LIKE jinryo_js;
CREATE TABLE IF NOT EXISTS hchung_cjc LIKE jinryo_jc;
CREATE TABLE IF NOT EXISTS hchung_cjy LIKE jinryo_jy;
CREATE TABLE IF NOT EXISTS hchung_cjn LIKE jinryo_jn;
CREATE TABLE IF NOT EXISTS hchung_ckb LIKE jinryo_kb;
CREATE TABLE IF NOT EXISTS hchung_js LIKE jinryo_js;

USE cs2002;
CREATE TABLE IF NOT EXISTS memessage (
  mm_auto BIGINT AUTO_INCREMENT PRIMARY KEY, mm_ymd VARCHAR(100) DEFAULT '', mm_time VARCHAR(100) DEFAULT '',
  mm_fromcomputer VARCHAR(100) DEFAULT '', mm_fromuser VARCHAR(100) DEFAULT '', mm_tocomputer VARCHAR(100) DEFAULT '',
  mm_text TEXT DEFAULT '', mm_read VARCHAR(100) DEFAULT ''
);
CREATE TABLE IF NOT EXISTS hys LIKE ys;
CREATE TABLE IF NOT EXISTS jsdlog LIKE jsd;
ALTER TABLE jsdlog ADD COLUMN IF NOT EXISTS jsd_logauto BIGINT AUTO_INCREMENT PRIMARY KEY, ADD COLUMN IF NOT EXISTS jsd_date VARCHAR(100) DEFAULT '',
  ADD COLUMN IF NOT EXISTS jsd_computer VARCHAR(100) DEFAULT '', ADD COLUMN IF NOT EXISTS jsd_loggubun VARCHAR(100) DEFAULT '',
  ADD COLUMN IF NOT EXISTS jsd_loguser VARCHAR(100) DEFAULT '', ADD COLUMN IF NOT EXISTS jsd_logprogram VARCHAR(100) DEFAULT '';
