-- garviLin database schema (MariaDB, utf8mb4).
-- Creates every database and table that the SQL in src/*.vb names, with every column that SQL names.
-- No rows: tests and trials make their own data. Re-runnable (IF NOT EXISTS everywhere).
--
-- Databases (connection settings -> names used here):
--   hosp     WSREC.DBDir: the main hospital database (most tables).
--   emr      literal "emr" in the code (EMR forms, tablet and mobile images).
--   jinryo1  WSREC.JinryoDir & saup (saup "1"): monthly visit tables jr/js/jy<yyyyMM>.
--   mis1     WSREC.MisDir & saup (saup "1"): the same monthly tables for Korean-medicine (hanbang) sites.
--   cs2002   literal "cs2002" in the code (dialysis: gd20).
--   claim1   claim batch database: WSREC.Setup38 / Setup39 (Yh "1") and WSREC.GdiskDir / DiskDir (other Yh),
--            each & saup (frm청구환자리스트, frm청구환자리스트.vb); set all four settings to "claim" with saup "1".
--
-- Tables defined elsewhere (company stand-in DDL, not here): member, the rights table, login log, program log,
-- error log, baselist, reading log, emrlist, emrformlist, balhanglist, balhanglistDetail, patienttriplist, settings.
--
-- Monthly / yearly tables: the code builds their names from a date and checks TableExists before reading.
-- Each is written here once for the month 202612 (year 2026); create other periods with e.g.
--   CREATE TABLE IF NOT EXISTS jinryo1.jr202701 LIKE jinryo1.jr202612;

CREATE DATABASE IF NOT EXISTS `hosp` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS `emr` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS `jinryo1` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS `mis1` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS `cs2002` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS `claim1` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;

-- =====================================================================================
-- hosp (WSREC.DBDir)
-- =====================================================================================

-- patient master; modEMRManagement Set_ijR, 초진차트.vb (초진차트), frm진료환자리스트.vb, WjData stand-in
CREATE TABLE IF NOT EXISTS `hosp`.`wj` (
  `wj_birthday` VARCHAR(8) NOT NULL DEFAULT '',
  `wj_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `wj_csuname` VARCHAR(255) NOT NULL DEFAULT '',
  `wj_enctype` VARCHAR(10) NOT NULL DEFAULT '',
  `wj_fymd` VARCHAR(8) NOT NULL DEFAULT '',
  `wj_hptel` VARCHAR(255) NOT NULL DEFAULT '',
  `wj_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `wj_jumin` VARCHAR(255) NOT NULL DEFAULT '',
  `wj_juso` TEXT NOT NULL DEFAULT '',
  `wj_lymd` VARCHAR(8) NOT NULL DEFAULT '',
  `wj_sex` VARCHAR(10) NOT NULL DEFAULT '',
  `wj_suname` VARCHAR(255) NOT NULL DEFAULT '',
  `wj_tel` VARCHAR(255) NOT NULL DEFAULT '',
  KEY `ix_wj_chart` (`wj_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- insurance history; 초진차트.vb baseInjukRead, clsSprDisp.Progress.vb GetJinR
CREATE TABLE IF NOT EXISTS `hosp`.`bh` (
  `bh_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `bh_chymd` VARCHAR(8) NOT NULL DEFAULT '',
  `bh_enctype` VARCHAR(10) NOT NULL DEFAULT '',
  `bh_jongbl` VARCHAR(255) NOT NULL DEFAULT '',
  `bh_jungno` VARCHAR(50) NOT NULL DEFAULT '',
  `bh_kwange` VARCHAR(255) NOT NULL DEFAULT '',
  `bh_pibojumin` VARCHAR(255) NOT NULL DEFAULT '',
  `bh_piboname` VARCHAR(255) NOT NULL DEFAULT '',
  `bh_saupkiho` VARCHAR(50) NOT NULL DEFAULT '',
  `bh_sungkiho` VARCHAR(255) NOT NULL DEFAULT '',
  `bh_upchemyung` VARCHAR(255) NOT NULL DEFAULT '',
  `bh_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  KEY `ix_bh_chart` (`bh_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- insurer/employer names; 초진차트.vb, clsSprDisp.Progress.vb, modEMRManagement saupkihoNameSeek
CREATE TABLE IF NOT EXISTS `hosp`.`jh` (
  `jh_saupkiho` VARCHAR(50) NOT NULL DEFAULT '',
  `jh_saupmyung` VARCHAR(255) NOT NULL DEFAULT '',
  KEY `ix_jh_saupkiho` (`jh_saupkiho`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- basic exam results (kc_1..kc_10); modEMRManagement
CREATE TABLE IF NOT EXISTS `hosp`.`kc` (
  `kc_1` VARCHAR(255) NOT NULL DEFAULT '',
  `kc_10` VARCHAR(255) NOT NULL DEFAULT '',
  `kc_2` VARCHAR(255) NOT NULL DEFAULT '',
  `kc_3` VARCHAR(255) NOT NULL DEFAULT '',
  `kc_4` VARCHAR(255) NOT NULL DEFAULT '',
  `kc_5` VARCHAR(255) NOT NULL DEFAULT '',
  `kc_6` VARCHAR(255) NOT NULL DEFAULT '',
  `kc_7` VARCHAR(255) NOT NULL DEFAULT '',
  `kc_8` VARCHAR(255) NOT NULL DEFAULT '',
  `kc_9` VARCHAR(255) NOT NULL DEFAULT '',
  `kc_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `kc_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  KEY `ix_kc_chart` (`kc_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- doctors/departments; modEMRManagement jinchalNameSeek/SignLoad_doctor, clsSprDisp.Progress.vb, frmEMRViewer.MedicationNursingInserts/FormListLoad (GetDic_Saup), DoctorData stand-in
CREATE TABLE IF NOT EXISTS `hosp`.`doctor` (
  `doctor_code` VARCHAR(50) NOT NULL DEFAULT '',
  `doctor_jungji` VARCHAR(255) NOT NULL DEFAULT '',
  `doctor_kwamok` VARCHAR(50) NOT NULL DEFAULT '',
  `doctor_meonheo` VARCHAR(255) NOT NULL DEFAULT '',
  `doctor_myung` VARCHAR(255) NOT NULL DEFAULT '',
  `doctor_name` VARCHAR(255) NOT NULL DEFAULT '',
  `doctor_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `doctor_sign` LONGBLOB NULL,
  `doctor_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  KEY `ix_doctor_code` (`doctor_code`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- common codes (kt_code 16xx departments, 19xx therapy, 42xx uses); frmEMRViewer.FormListSetting YongdoComboSet, clsSprDisp.Progress/SsaadSub, clsSprDispGS (hkt = hanbang)
CREATE TABLE IF NOT EXISTS `hosp`.`kt` (
  `kt_code` VARCHAR(50) NOT NULL DEFAULT '',
  `kt_kita` VARCHAR(255) NOT NULL DEFAULT '',
  `kt_myung` VARCHAR(255) NOT NULL DEFAULT '',
  KEY `ix_kt_code` (`kt_code`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- common codes (kt_code 16xx departments, 19xx therapy, 42xx uses); frmEMRViewer.FormListSetting YongdoComboSet, clsSprDisp.Progress/SsaadSub, clsSprDispGS (hkt = hanbang)
CREATE TABLE IF NOT EXISTS `hosp`.`hkt` LIKE `hosp`.`kt`;

-- admission/discharge episodes; frm입퇴원리스트 (frm입퇴원리스트.vb), frm열람요청.vb
CREATE TABLE IF NOT EXISTS `hosp`.`it` (
  `it_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `it_bscode` VARCHAR(50) NOT NULL DEFAULT '',
  `it_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `it_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `it_fymd` VARCHAR(8) NOT NULL DEFAULT '',
  `it_ibymd` VARCHAR(8) NOT NULL DEFAULT '',
  `it_teymd` VARCHAR(8) NOT NULL DEFAULT '',
  PRIMARY KEY (`it_auto`),
  KEY `ix_it_chart` (`it_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- bed/transfer history (Transfer Note); frmEMRViewer.PsyCertificateTransferInserts TransferNoteInsert, 전과기록지 (전과기록지.vb, BshData stand-in), modEMRManagement, clsSprDisp.Hangmok, frm진료환자리스트.vb
CREATE TABLE IF NOT EXISTS `hosp`.`bsh` (
  `bsh_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `bsh_bscode` VARCHAR(50) NOT NULL DEFAULT '',
  `bsh_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `bsh_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `bsh_ibymd` VARCHAR(8) NOT NULL DEFAULT '',
  `bsh_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `bsh_status` VARCHAR(10) NOT NULL DEFAULT '',
  `bsh_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `bsh_fromjinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `bsh_request` TEXT NOT NULL DEFAULT '',
  `bsh_reply` TEXT NOT NULL DEFAULT '',
  `bsh_requestemrsignauto` BIGINT NOT NULL DEFAULT 0,
  `bsh_transferemrsignauto` BIGINT NOT NULL DEFAULT 0,
  `bsh_saup` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`bsh_auto`),
  KEY `ix_bsh_chart` (`bsh_chart`),
  KEY `ix_bsh_ymd` (`bsh_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- insurance change periods (ch_*); modEMRManagement yuhyungSeek
CREATE TABLE IF NOT EXISTS `hosp`.`ich` (
  `ch_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `ch_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  `ch_ibymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ch_startymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ch_endymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ch_jabo` VARCHAR(10) NOT NULL DEFAULT '',
  KEY `ix_ch_chart` (`ch_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- hanbang visit types; modEMRManagement hyNameSeek
CREATE TABLE IF NOT EXISTS `hosp`.`hhy` (
  `hy_code` VARCHAR(50) NOT NULL DEFAULT '',
  `hy_myung` VARCHAR(255) NOT NULL DEFAULT '',
  KEY `ix_hy_code` (`hy_code`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- diagnosis index per chart (hsjc = hanbang); modEMRManagement
CREATE TABLE IF NOT EXISTS `hosp`.`sjc` (
  `sjc_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `sjc_index` VARCHAR(50) NOT NULL DEFAULT '',
  `sjc_jc` VARCHAR(255) NOT NULL DEFAULT '',
  KEY `ix_sjc_chart` (`sjc_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- diagnosis index per chart (hsjc = hanbang); modEMRManagement
CREATE TABLE IF NOT EXISTS `hosp`.`hsjc` LIKE `hosp`.`sjc`;

-- diagnosis (disease) code master (hsk = hanbang); modEMRManagement skNameSeek
CREATE TABLE IF NOT EXISTS `hosp`.`sk` (
  `sk_code` VARCHAR(50) NOT NULL DEFAULT '',
  `sk_kormyung` VARCHAR(255) NOT NULL DEFAULT '',
  `sk_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  KEY `ix_sk_code` (`sk_code`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- diagnosis (disease) code master (hsk = hanbang); modEMRManagement skNameSeek
CREATE TABLE IF NOT EXISTS `hosp`.`hsk` LIKE `hosp`.`sk`;

-- fee code master (hjk = hanbang); modEMRManagement
CREATE TABLE IF NOT EXISTS `hosp`.`jk` (
  `jk_code` VARCHAR(50) NOT NULL DEFAULT '',
  `jk_ycode` VARCHAR(255) NOT NULL DEFAULT '',
  `jk_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  KEY `ix_jk_code` (`jk_code`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- fee code master (hjk = hanbang); modEMRManagement
CREATE TABLE IF NOT EXISTS `hosp`.`hjk` LIKE `hosp`.`jk`;

-- bed room codes; modEMRManagement
CREATE TABLE IF NOT EXISTS `hosp`.`br` (
  `br_code` VARCHAR(50) NOT NULL DEFAULT '',
  `br_myung` VARCHAR(255) NOT NULL DEFAULT '',
  KEY `ix_br_code` (`br_code`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- drug/order code master; clsSprDisp.Jiwon jiwonFormDisplay
CREATE TABLE IF NOT EXISTS `hosp`.`ys` (
  `ys_code` VARCHAR(50) NOT NULL DEFAULT '',
  `ys_etc2` VARCHAR(255) NOT NULL DEFAULT '',
  KEY `ix_ys_code` (`ys_code`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- lab reference ranges (gs_*); clsSprDisp.JiwonHeader
CREATE TABLE IF NOT EXISTS `hosp`.`kgs` (
  `gs_childhigh` VARCHAR(255) NOT NULL DEFAULT '',
  `gs_childlow` VARCHAR(255) NOT NULL DEFAULT '',
  `gs_code` VARCHAR(50) NOT NULL DEFAULT '',
  `gs_femalehigh` VARCHAR(255) NOT NULL DEFAULT '',
  `gs_femalelow` VARCHAR(255) NOT NULL DEFAULT '',
  `gs_malehigh` VARCHAR(255) NOT NULL DEFAULT '',
  `gs_malelow` VARCHAR(255) NOT NULL DEFAULT '',
  `gs_subcode` VARCHAR(50) NOT NULL DEFAULT '',
  KEY `ix_gs_code` (`gs_code`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- EMR signature images, one table per year (emrsign<yyyy>); modEMRManagement EMRSingRead
CREATE TABLE IF NOT EXISTS `hosp`.`emrsign2026` (
  `es_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `es_sign` LONGBLOB NULL,
  PRIMARY KEY (`es_auto`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- first-visit chart; 초진차트.vb / frmEMRChojiInjuk (초진차트), clsSprDisp.vb, frmEMRViewer.JiwonInserts FirstChartInsert
CREATE TABLE IF NOT EXISTS `hosp`.`firstchart` (
  `fc_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `fc_age` VARCHAR(50) NOT NULL DEFAULT '',
  `fc_cc` TEXT NOT NULL DEFAULT '',
  `fc_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `fc_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `fc_diag` TEXT NOT NULL DEFAULT '',
  `fc_fhx` TEXT NOT NULL DEFAULT '',
  `fc_fymd` VARCHAR(8) NOT NULL DEFAULT '',
  `fc_insign` VARCHAR(255) NOT NULL DEFAULT '',
  `fc_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `fc_lab` TEXT NOT NULL DEFAULT '',
  `fc_phx` TEXT NOT NULL DEFAULT '',
  `fc_pi` TEXT NOT NULL DEFAULT '',
  `fc_plan` TEXT NOT NULL DEFAULT '',
  `fc_ros` TEXT NOT NULL DEFAULT '',
  `fc_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `fc_se` TEXT NOT NULL DEFAULT '',
  `fc_sex` VARCHAR(10) NOT NULL DEFAULT '',
  `fc_shx` TEXT NOT NULL DEFAULT '',
  `fc_time` VARCHAR(14) NOT NULL DEFAULT '',
  `fc_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `fc_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`fc_auto`),
  KEY `ix_fc_chart` (`fc_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- progress notes / doctor orders / op progress; frmEMRViewer.TherapyProgressInserts progressListInsert, clsSprDisp.Progress ProgressDisplay
CREATE TABLE IF NOT EXISTS `hosp`.`progressnote` (
  `prog_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `prog_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `prog_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `prog_dup` INT NOT NULL DEFAULT 0,
  `prog_gubun` VARCHAR(10) NOT NULL DEFAULT '',
  `prog_insign` LONGBLOB NULL,
  `prog_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `prog_progress` TEXT NOT NULL DEFAULT '',
  `prog_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `prog_time` VARCHAR(14) NOT NULL DEFAULT '',
  `prog_username` VARCHAR(50) NOT NULL DEFAULT '',
  `prog_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `prog_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `prog_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`prog_auto`),
  KEY `ix_prog_chart` (`prog_chart`),
  KEY `ix_prog_ymd` (`prog_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- orders (PRN); frmEMRViewer.TherapyProgressInserts prnListInsert, clsSprDisp.PrnConsult, clsSprDisp.Records (OdrData stand-in)
CREATE TABLE IF NOT EXISTS `hosp`.`odr` (
  `or_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `or_chamgo` TEXT NOT NULL DEFAULT '',
  `or_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `or_chongto` DECIMAL(12,3) NOT NULL DEFAULT 0,
  `or_code` VARCHAR(50) NOT NULL DEFAULT '',
  `or_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `or_dup` INT NOT NULL DEFAULT 0,
  `or_eymd` VARCHAR(8) NOT NULL DEFAULT '',
  `or_gubun` VARCHAR(10) NOT NULL DEFAULT '',
  `or_haesu` DECIMAL(12,3) NOT NULL DEFAULT 0,
  `or_hcode` VARCHAR(50) NOT NULL DEFAULT '',
  `or_ilto` DECIMAL(12,3) NOT NULL DEFAULT 0,
  `or_insign` LONGBLOB NULL,
  `or_interval` VARCHAR(255) NOT NULL DEFAULT '',
  `or_maxhaesu` DECIMAL(12,3) NOT NULL DEFAULT 0,
  `or_myung` VARCHAR(255) NOT NULL DEFAULT '',
  `or_onedose` DECIMAL(12,3) NOT NULL DEFAULT 0,
  `or_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `or_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `or_yongbup` VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (`or_auto`),
  KEY `ix_or_chart` (`or_chart`),
  KEY `ix_or_ymd` (`or_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- consultations; frmEMRViewer.ConsultNursingInserts consultListInsert, clsSprDisp.PrnConsult consultFormDisplay
CREATE TABLE IF NOT EXISTS `hosp`.`consult` (
  `con_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `con_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `con_consult` TEXT NOT NULL DEFAULT '',
  `con_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `con_fromjinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `con_fromyuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  `con_request` TEXT NOT NULL DEFAULT '',
  `con_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `con_tojinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `con_toyuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  `con_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  PRIMARY KEY (`con_auto`),
  KEY `ix_con_chart` (`con_chart`),
  KEY `ix_con_ymd` (`con_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- nursing notes (inpatient); frmEMRViewer.MedicationNursingInserts nsListInsert, clsSprDisp.ConsultNs nsFormDisplay
CREATE TABLE IF NOT EXISTS `hosp`.`ns` (
  `ns_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `ns_bscode` VARCHAR(50) NOT NULL DEFAULT '',
  `ns_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `ns_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `ns_dup` INT NOT NULL DEFAULT 0,
  `ns_etc2` VARCHAR(255) NOT NULL DEFAULT '',
  `ns_etc3` VARCHAR(255) NOT NULL DEFAULT '',
  `ns_ibymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ns_insign` LONGBLOB NULL,
  `ns_neyong1` TEXT NOT NULL DEFAULT '',
  `ns_neyong2` TEXT NOT NULL DEFAULT '',
  `ns_nurse` VARCHAR(50) NOT NULL DEFAULT '',
  `ns_time` VARCHAR(14) NOT NULL DEFAULT '',
  `ns_username` VARCHAR(50) NOT NULL DEFAULT '',
  `ns_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  PRIMARY KEY (`ns_auto`),
  KEY `ix_ns_chart` (`ns_chart`),
  KEY `ix_ns_ymd` (`ns_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- nursing notes (outpatient); frmEMRViewer.MedicationNursingInserts nsListInsert, clsSprDisp.ConsultNs nsFormDisplay
CREATE TABLE IF NOT EXISTS `hosp`.`nso` LIKE `hosp`.`ns`;

-- fixed forms (MMSE/GDS/CDR/fall/bedsore/...; ff_field1..100); frmEMRViewer.VitalFixedFormInserts cfListInsert, clsSprDisp.CfAdd/HdataInput/Hangmok
CREATE TABLE IF NOT EXISTS `hosp`.`fixedform` (
  `ff_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `ff_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `ff_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `ff_etc1` VARCHAR(255) NOT NULL DEFAULT '',
  `ff_gubun` VARCHAR(10) NOT NULL DEFAULT '',
  `ff_ibymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ff_insign` LONGBLOB NULL,
  `ff_inuser` VARCHAR(50) NOT NULL DEFAULT '',
  `ff_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `ff_sebugubun` VARCHAR(255) NOT NULL DEFAULT '',
  `ff_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `ff_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ff_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  `ff_field1` TEXT NOT NULL DEFAULT '',
  `ff_field2` TEXT NOT NULL DEFAULT '',
  `ff_field3` TEXT NOT NULL DEFAULT '',
  `ff_field4` TEXT NOT NULL DEFAULT '',
  `ff_field5` TEXT NOT NULL DEFAULT '',
  `ff_field6` TEXT NOT NULL DEFAULT '',
  `ff_field7` TEXT NOT NULL DEFAULT '',
  `ff_field8` TEXT NOT NULL DEFAULT '',
  `ff_field9` TEXT NOT NULL DEFAULT '',
  `ff_field10` TEXT NOT NULL DEFAULT '',
  `ff_field11` TEXT NOT NULL DEFAULT '',
  `ff_field12` TEXT NOT NULL DEFAULT '',
  `ff_field13` TEXT NOT NULL DEFAULT '',
  `ff_field14` TEXT NOT NULL DEFAULT '',
  `ff_field15` TEXT NOT NULL DEFAULT '',
  `ff_field16` TEXT NOT NULL DEFAULT '',
  `ff_field17` TEXT NOT NULL DEFAULT '',
  `ff_field18` TEXT NOT NULL DEFAULT '',
  `ff_field19` TEXT NOT NULL DEFAULT '',
  `ff_field20` TEXT NOT NULL DEFAULT '',
  `ff_field21` TEXT NOT NULL DEFAULT '',
  `ff_field22` TEXT NOT NULL DEFAULT '',
  `ff_field23` TEXT NOT NULL DEFAULT '',
  `ff_field24` TEXT NOT NULL DEFAULT '',
  `ff_field25` TEXT NOT NULL DEFAULT '',
  `ff_field26` TEXT NOT NULL DEFAULT '',
  `ff_field27` TEXT NOT NULL DEFAULT '',
  `ff_field28` TEXT NOT NULL DEFAULT '',
  `ff_field29` TEXT NOT NULL DEFAULT '',
  `ff_field30` TEXT NOT NULL DEFAULT '',
  `ff_field31` TEXT NOT NULL DEFAULT '',
  `ff_field32` TEXT NOT NULL DEFAULT '',
  `ff_field33` TEXT NOT NULL DEFAULT '',
  `ff_field34` TEXT NOT NULL DEFAULT '',
  `ff_field35` TEXT NOT NULL DEFAULT '',
  `ff_field36` TEXT NOT NULL DEFAULT '',
  `ff_field37` TEXT NOT NULL DEFAULT '',
  `ff_field38` TEXT NOT NULL DEFAULT '',
  `ff_field39` TEXT NOT NULL DEFAULT '',
  `ff_field40` TEXT NOT NULL DEFAULT '',
  `ff_field41` TEXT NOT NULL DEFAULT '',
  `ff_field42` TEXT NOT NULL DEFAULT '',
  `ff_field43` TEXT NOT NULL DEFAULT '',
  `ff_field44` TEXT NOT NULL DEFAULT '',
  `ff_field45` TEXT NOT NULL DEFAULT '',
  `ff_field46` TEXT NOT NULL DEFAULT '',
  `ff_field47` TEXT NOT NULL DEFAULT '',
  `ff_field48` TEXT NOT NULL DEFAULT '',
  `ff_field49` TEXT NOT NULL DEFAULT '',
  `ff_field50` TEXT NOT NULL DEFAULT '',
  `ff_field51` TEXT NOT NULL DEFAULT '',
  `ff_field52` TEXT NOT NULL DEFAULT '',
  `ff_field53` TEXT NOT NULL DEFAULT '',
  `ff_field54` TEXT NOT NULL DEFAULT '',
  `ff_field55` TEXT NOT NULL DEFAULT '',
  `ff_field56` TEXT NOT NULL DEFAULT '',
  `ff_field57` TEXT NOT NULL DEFAULT '',
  `ff_field58` TEXT NOT NULL DEFAULT '',
  `ff_field59` TEXT NOT NULL DEFAULT '',
  `ff_field60` TEXT NOT NULL DEFAULT '',
  `ff_field61` TEXT NOT NULL DEFAULT '',
  `ff_field62` TEXT NOT NULL DEFAULT '',
  `ff_field63` TEXT NOT NULL DEFAULT '',
  `ff_field64` TEXT NOT NULL DEFAULT '',
  `ff_field65` TEXT NOT NULL DEFAULT '',
  `ff_field66` TEXT NOT NULL DEFAULT '',
  `ff_field67` TEXT NOT NULL DEFAULT '',
  `ff_field68` TEXT NOT NULL DEFAULT '',
  `ff_field69` TEXT NOT NULL DEFAULT '',
  `ff_field70` TEXT NOT NULL DEFAULT '',
  `ff_field71` TEXT NOT NULL DEFAULT '',
  `ff_field72` TEXT NOT NULL DEFAULT '',
  `ff_field73` TEXT NOT NULL DEFAULT '',
  `ff_field74` TEXT NOT NULL DEFAULT '',
  `ff_field75` TEXT NOT NULL DEFAULT '',
  `ff_field76` TEXT NOT NULL DEFAULT '',
  `ff_field77` TEXT NOT NULL DEFAULT '',
  `ff_field78` TEXT NOT NULL DEFAULT '',
  `ff_field79` TEXT NOT NULL DEFAULT '',
  `ff_field80` TEXT NOT NULL DEFAULT '',
  `ff_field81` TEXT NOT NULL DEFAULT '',
  `ff_field82` TEXT NOT NULL DEFAULT '',
  `ff_field83` TEXT NOT NULL DEFAULT '',
  `ff_field84` TEXT NOT NULL DEFAULT '',
  `ff_field85` TEXT NOT NULL DEFAULT '',
  `ff_field86` TEXT NOT NULL DEFAULT '',
  `ff_field87` TEXT NOT NULL DEFAULT '',
  `ff_field88` TEXT NOT NULL DEFAULT '',
  `ff_field89` TEXT NOT NULL DEFAULT '',
  `ff_field90` TEXT NOT NULL DEFAULT '',
  `ff_field91` TEXT NOT NULL DEFAULT '',
  `ff_field92` TEXT NOT NULL DEFAULT '',
  `ff_field93` TEXT NOT NULL DEFAULT '',
  `ff_field94` TEXT NOT NULL DEFAULT '',
  `ff_field95` TEXT NOT NULL DEFAULT '',
  `ff_field96` TEXT NOT NULL DEFAULT '',
  `ff_field97` TEXT NOT NULL DEFAULT '',
  `ff_field98` TEXT NOT NULL DEFAULT '',
  `ff_field99` TEXT NOT NULL DEFAULT '',
  `ff_field100` TEXT NOT NULL DEFAULT '',
  PRIMARY KEY (`ff_auto`),
  KEY `ix_ff_chart` (`ff_chart`),
  KEY `ix_ff_ymd` (`ff_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- fixed-form signature blobs; FFsaves.vb
CREATE TABLE IF NOT EXISTS `hosp`.`fixedformsign` (
  `ffs_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `ffs_dcsign` LONGBLOB NULL,
  `ffs_ffauto` BIGINT NOT NULL DEFAULT 0,
  `ffs_insign` LONGBLOB NULL,
  `ffs_sign5` LONGBLOB NULL,
  `ffs_upsign` LONGBLOB NULL,
  PRIMARY KEY (`ffs_auto`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- user-made fixed form definitions; clsSprDisp.HdataInput/TgSets/Hangmok, modEMRManagement
CREATE TABLE IF NOT EXISTS `hosp`.`makefixform` (
  `mff_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `mff_backcolor` VARCHAR(255) NOT NULL DEFAULT '',
  `mff_bigcode` VARCHAR(255) NOT NULL DEFAULT '',
  `mff_bigname` VARCHAR(255) NOT NULL DEFAULT '',
  `mff_cell` INT NOT NULL DEFAULT 0,
  `mff_celltype` VARCHAR(255) NOT NULL DEFAULT '',
  `mff_chkexcept` VARCHAR(255) NOT NULL DEFAULT '',
  `mff_code` VARCHAR(50) NOT NULL DEFAULT '',
  `mff_combolist` TEXT NOT NULL DEFAULT '',
  `mff_fontcolor` VARCHAR(255) NOT NULL DEFAULT '',
  `mff_midcode` VARCHAR(255) NOT NULL DEFAULT '',
  `mff_midname` VARCHAR(255) NOT NULL DEFAULT '',
  `mff_name` VARCHAR(255) NOT NULL DEFAULT '',
  `mff_num` INT NOT NULL DEFAULT 0,
  `mff_sayonggubun` VARCHAR(255) NOT NULL DEFAULT '',
  `mff_smlcode` VARCHAR(255) NOT NULL DEFAULT '',
  `mff_smlname` VARCHAR(255) NOT NULL DEFAULT '',
  `mff_typecode` VARCHAR(255) NOT NULL DEFAULT '',
  `mff_typesebucode` VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (`mff_auto`),
  KEY `ix_mff_code` (`mff_code`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- medication/injection records (western); frmEMRViewer.MedicationNursingInserts mdListInsert, clsSprDisp.MdInputEyeOp mdFormDisplay
CREATE TABLE IF NOT EXISTS `hosp`.`md` (
  `md_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `md_chamgo` TEXT NOT NULL DEFAULT '',
  `md_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `md_chk1` VARCHAR(255) NOT NULL DEFAULT '',
  `md_chk2` VARCHAR(255) NOT NULL DEFAULT '',
  `md_chk3` VARCHAR(255) NOT NULL DEFAULT '',
  `md_chk4` VARCHAR(255) NOT NULL DEFAULT '',
  `md_chk5` VARCHAR(255) NOT NULL DEFAULT '',
  `md_chk6` VARCHAR(255) NOT NULL DEFAULT '',
  `md_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `md_dup` INT NOT NULL DEFAULT 0,
  `md_etc1` VARCHAR(255) NOT NULL DEFAULT '',
  `md_hcode` VARCHAR(50) NOT NULL DEFAULT '',
  `md_ilto` DECIMAL(12,3) NOT NULL DEFAULT 0,
  `md_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `md_jyauto` BIGINT NOT NULL DEFAULT 0,
  `md_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `md_time1` VARCHAR(14) NOT NULL DEFAULT '',
  `md_time2` VARCHAR(14) NOT NULL DEFAULT '',
  `md_time3` VARCHAR(14) NOT NULL DEFAULT '',
  `md_time4` VARCHAR(14) NOT NULL DEFAULT '',
  `md_time5` VARCHAR(14) NOT NULL DEFAULT '',
  `md_time6` VARCHAR(14) NOT NULL DEFAULT '',
  `md_user1` VARCHAR(255) NOT NULL DEFAULT '',
  `md_user2` VARCHAR(255) NOT NULL DEFAULT '',
  `md_user3` VARCHAR(255) NOT NULL DEFAULT '',
  `md_user4` VARCHAR(255) NOT NULL DEFAULT '',
  `md_user5` VARCHAR(255) NOT NULL DEFAULT '',
  `md_user6` VARCHAR(255) NOT NULL DEFAULT '',
  `md_weymd` VARCHAR(8) NOT NULL DEFAULT '',
  `md_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `md_yongbup` VARCHAR(255) NOT NULL DEFAULT '',
  `md_yscode` VARCHAR(50) NOT NULL DEFAULT '',
  `md_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`md_auto`),
  KEY `ix_md_chart` (`md_chart`),
  KEY `ix_md_ymd` (`md_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- medication/injection records (hanbang); frmEMRViewer.MedicationNursingInserts mdListInsert, clsSprDisp.MdInputEyeOp mdFormDisplay
CREATE TABLE IF NOT EXISTS `hosp`.`hmd` LIKE `hosp`.`md`;

-- vital signs; frmEMRViewer.VitalFixedFormInserts vsListInsert, clsSprDisp.Vs
CREATE TABLE IF NOT EXISTS `hosp`.`vs` (
  `vs_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `vs_aspiration` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_blood` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_bmi` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_bscode` VARCHAR(50) NOT NULL DEFAULT '',
  `vs_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `vs_cheon` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `vs_drainage` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_etc4` TEXT NOT NULL DEFAULT '',
  `vs_fluids` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_glucose` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_height` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_hohup` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_hulap1` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_hulap2` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_ibymd` VARCHAR(8) NOT NULL DEFAULT '',
  `vs_insign` LONGBLOB NULL,
  `vs_intake` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_maekbak` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_nurse` VARCHAR(50) NOT NULL DEFAULT '',
  `vs_spo2` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_stools` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_time` VARCHAR(14) NOT NULL DEFAULT '',
  `vs_urine` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_username` VARCHAR(50) NOT NULL DEFAULT '',
  `vs_vomitus` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_weight` VARCHAR(255) NOT NULL DEFAULT '',
  `vs_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  PRIMARY KEY (`vs_auto`),
  KEY `ix_vs_chart` (`vs_chart`),
  KEY `ix_vs_ymd` (`vs_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- nursing & treatment records (western); frmEMRViewer.MedicationNursingInserts ntpListInsert, clsSprDisp.VsSubNtp
CREATE TABLE IF NOT EXISTS `hosp`.`ntp` (
  `ntp_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `ntp_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `ntp_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `ntp_nurse` VARCHAR(50) NOT NULL DEFAULT '',
  `ntp_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `ntp_username` VARCHAR(50) NOT NULL DEFAULT '',
  `ntp_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ntp_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`ntp_auto`),
  KEY `ix_ntp_chart` (`ntp_chart`),
  KEY `ix_ntp_ymd` (`ntp_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- nursing & treatment record items (western), joined on ntps_ntpauto = ntp_auto; clsSprDisp.VsSubNtp
CREATE TABLE IF NOT EXISTS `hosp`.`ntps` (
  `ntps_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `ntps_check` VARCHAR(10) NOT NULL DEFAULT '',
  `ntps_code` VARCHAR(50) NOT NULL DEFAULT '',
  `ntps_dup` INT NOT NULL DEFAULT 0,
  `ntps_etc1` VARCHAR(255) NOT NULL DEFAULT '',
  `ntps_myung` TEXT NOT NULL DEFAULT '',
  `ntps_ntpauto` BIGINT NOT NULL DEFAULT 0,
  `ntps_section` VARCHAR(50) NOT NULL DEFAULT '',
  `ntps_sectionname` VARCHAR(255) NOT NULL DEFAULT '',
  `ntps_shift` VARCHAR(50) NOT NULL DEFAULT '',
  `ntps_time` VARCHAR(14) NOT NULL DEFAULT '',
  PRIMARY KEY (`ntps_auto`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- nursing & treatment records (hanbang); frmEMRViewer.MedicationNursingInserts ntpListInsert, clsSprDisp.VsSubNtp
CREATE TABLE IF NOT EXISTS `hosp`.`hntp` LIKE `hosp`.`ntp`;

-- nursing & treatment record items (hanbang), joined on ntps_ntpauto = ntp_auto; clsSprDisp.VsSubNtp
CREATE TABLE IF NOT EXISTS `hosp`.`hntps` LIKE `hosp`.`ntps`;

-- clinical observation (TPR) sheet; frmEMRViewer.TherapyProgressInserts ntprListInsert, clsSprDisp.Ntpr
CREATE TABLE IF NOT EXISTS `hosp`.`nstpr` (
  `ntpr_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `ntpr_artificialkeep` TEXT NOT NULL DEFAULT '',
  `ntpr_artificialout` TEXT NOT NULL DEFAULT '',
  `ntpr_bphigh1` TEXT NOT NULL DEFAULT '',
  `ntpr_bphigh2` TEXT NOT NULL DEFAULT '',
  `ntpr_bphigh3` TEXT NOT NULL DEFAULT '',
  `ntpr_bphigh4` TEXT NOT NULL DEFAULT '',
  `ntpr_bplow1` TEXT NOT NULL DEFAULT '',
  `ntpr_bplow2` TEXT NOT NULL DEFAULT '',
  `ntpr_bplow3` TEXT NOT NULL DEFAULT '',
  `ntpr_bplow4` TEXT NOT NULL DEFAULT '',
  `ntpr_breakfirst1` TEXT NOT NULL DEFAULT '',
  `ntpr_breakfirst2` TEXT NOT NULL DEFAULT '',
  `ntpr_breakfirst3` TEXT NOT NULL DEFAULT '',
  `ntpr_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `ntpr_cintubation1` TEXT NOT NULL DEFAULT '',
  `ntpr_cprend` TEXT NOT NULL DEFAULT '',
  `ntpr_cprstart` TEXT NOT NULL DEFAULT '',
  `ntpr_dinner1` TEXT NOT NULL DEFAULT '',
  `ntpr_dinner2` TEXT NOT NULL DEFAULT '',
  `ntpr_dinner3` TEXT NOT NULL DEFAULT '',
  `ntpr_drainage1` TEXT NOT NULL DEFAULT '',
  `ntpr_drainage2` TEXT NOT NULL DEFAULT '',
  `ntpr_drainage3` TEXT NOT NULL DEFAULT '',
  `ntpr_ekgend` TEXT NOT NULL DEFAULT '',
  `ntpr_ekgspo2` TEXT NOT NULL DEFAULT '',
  `ntpr_ekgstart` TEXT NOT NULL DEFAULT '',
  `ntpr_erorder1` TEXT NOT NULL DEFAULT '',
  `ntpr_erorder2` TEXT NOT NULL DEFAULT '',
  `ntpr_erorder3` TEXT NOT NULL DEFAULT '',
  `ntpr_erorder4` TEXT NOT NULL DEFAULT '',
  `ntpr_fluid1` TEXT NOT NULL DEFAULT '',
  `ntpr_fluid2` TEXT NOT NULL DEFAULT '',
  `ntpr_fluid3` TEXT NOT NULL DEFAULT '',
  `ntpr_foley1` TEXT NOT NULL DEFAULT '',
  `ntpr_glucose1` TEXT NOT NULL DEFAULT '',
  `ntpr_glucose2` TEXT NOT NULL DEFAULT '',
  `ntpr_glucose3` TEXT NOT NULL DEFAULT '',
  `ntpr_glucose4` TEXT NOT NULL DEFAULT '',
  `ntpr_glucosetime1` VARCHAR(14) NOT NULL DEFAULT '',
  `ntpr_glucosetime2` VARCHAR(14) NOT NULL DEFAULT '',
  `ntpr_glucosetime3` VARCHAR(14) NOT NULL DEFAULT '',
  `ntpr_glucosetime4` VARCHAR(14) NOT NULL DEFAULT '',
  `ntpr_ibterm` INT NOT NULL DEFAULT 0,
  `ntpr_insulin1` TEXT NOT NULL DEFAULT '',
  `ntpr_insulin2` TEXT NOT NULL DEFAULT '',
  `ntpr_insulin3` TEXT NOT NULL DEFAULT '',
  `ntpr_insulin4` TEXT NOT NULL DEFAULT '',
  `ntpr_insulintime1` VARCHAR(14) NOT NULL DEFAULT '',
  `ntpr_insulintime2` VARCHAR(14) NOT NULL DEFAULT '',
  `ntpr_insulintime3` VARCHAR(14) NOT NULL DEFAULT '',
  `ntpr_insulintime4` VARCHAR(14) NOT NULL DEFAULT '',
  `ntpr_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `ntpr_lintubation1` TEXT NOT NULL DEFAULT '',
  `ntpr_lunch1` TEXT NOT NULL DEFAULT '',
  `ntpr_lunch2` TEXT NOT NULL DEFAULT '',
  `ntpr_lunch3` TEXT NOT NULL DEFAULT '',
  `ntpr_mixed1` TEXT NOT NULL DEFAULT '',
  `ntpr_mixed2` TEXT NOT NULL DEFAULT '',
  `ntpr_mixed3` TEXT NOT NULL DEFAULT '',
  `ntpr_ninsulin1` TEXT NOT NULL DEFAULT '',
  `ntpr_ninsulin2` TEXT NOT NULL DEFAULT '',
  `ntpr_ninsulin3` TEXT NOT NULL DEFAULT '',
  `ntpr_ninsulin4` TEXT NOT NULL DEFAULT '',
  `ntpr_nursesign1` TEXT NOT NULL DEFAULT '',
  `ntpr_nursesign2` TEXT NOT NULL DEFAULT '',
  `ntpr_nursesign3` TEXT NOT NULL DEFAULT '',
  `ntpr_oral1` TEXT NOT NULL DEFAULT '',
  `ntpr_oral2` TEXT NOT NULL DEFAULT '',
  `ntpr_oral3` TEXT NOT NULL DEFAULT '',
  `ntpr_oxygen` TEXT NOT NULL DEFAULT '',
  `ntpr_oxygen1` TEXT NOT NULL DEFAULT '',
  `ntpr_oxygen2` TEXT NOT NULL DEFAULT '',
  `ntpr_oxygen3` TEXT NOT NULL DEFAULT '',
  `ntpr_oxygenkeep` TEXT NOT NULL DEFAULT '',
  `ntpr_oxygenout` TEXT NOT NULL DEFAULT '',
  `ntpr_parenteral1` TEXT NOT NULL DEFAULT '',
  `ntpr_parenteral2` TEXT NOT NULL DEFAULT '',
  `ntpr_parenteral3` TEXT NOT NULL DEFAULT '',
  `ntpr_pulse1` TEXT NOT NULL DEFAULT '',
  `ntpr_pulse2` TEXT NOT NULL DEFAULT '',
  `ntpr_pulse3` TEXT NOT NULL DEFAULT '',
  `ntpr_pulse4` TEXT NOT NULL DEFAULT '',
  `ntpr_respire1` TEXT NOT NULL DEFAULT '',
  `ntpr_respire2` TEXT NOT NULL DEFAULT '',
  `ntpr_respire3` TEXT NOT NULL DEFAULT '',
  `ntpr_respire4` TEXT NOT NULL DEFAULT '',
  `ntpr_stool1` TEXT NOT NULL DEFAULT '',
  `ntpr_stool2` TEXT NOT NULL DEFAULT '',
  `ntpr_stool3` TEXT NOT NULL DEFAULT '',
  `ntpr_stooltimes1` TEXT NOT NULL DEFAULT '',
  `ntpr_stooltimes2` TEXT NOT NULL DEFAULT '',
  `ntpr_stooltimes3` TEXT NOT NULL DEFAULT '',
  `ntpr_temperature1` TEXT NOT NULL DEFAULT '',
  `ntpr_temperature2` TEXT NOT NULL DEFAULT '',
  `ntpr_temperature3` TEXT NOT NULL DEFAULT '',
  `ntpr_temperature4` TEXT NOT NULL DEFAULT '',
  `ntpr_tintubation` TEXT NOT NULL DEFAULT '',
  `ntpr_totalintake1` TEXT NOT NULL DEFAULT '',
  `ntpr_totalintake2` TEXT NOT NULL DEFAULT '',
  `ntpr_totalintake3` TEXT NOT NULL DEFAULT '',
  `ntpr_totaloutput1` TEXT NOT NULL DEFAULT '',
  `ntpr_totaloutput2` TEXT NOT NULL DEFAULT '',
  `ntpr_totaloutput3` TEXT NOT NULL DEFAULT '',
  `ntpr_tube1` TEXT NOT NULL DEFAULT '',
  `ntpr_tube2` TEXT NOT NULL DEFAULT '',
  `ntpr_tube3` TEXT NOT NULL DEFAULT '',
  `ntpr_tubefeeding1` TEXT NOT NULL DEFAULT '',
  `ntpr_tubefeeding2` TEXT NOT NULL DEFAULT '',
  `ntpr_tubefeeding3` TEXT NOT NULL DEFAULT '',
  `ntpr_urine1` TEXT NOT NULL DEFAULT '',
  `ntpr_urine2` TEXT NOT NULL DEFAULT '',
  `ntpr_urine3` TEXT NOT NULL DEFAULT '',
  `ntpr_vstime1` VARCHAR(14) NOT NULL DEFAULT '',
  `ntpr_vstime2` VARCHAR(14) NOT NULL DEFAULT '',
  `ntpr_vstime3` VARCHAR(14) NOT NULL DEFAULT '',
  `ntpr_vstime4` VARCHAR(14) NOT NULL DEFAULT '',
  `ntpr_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ntpr_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`ntpr_auto`),
  KEY `ix_ntpr_chart` (`ntpr_chart`),
  KEY `ix_ntpr_ymd` (`ntpr_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- I/O sheet; frmEMRViewer.ConsultNursingInserts IOSheetListInsert, clsSprDisp.IOSheet
CREATE TABLE IF NOT EXISTS `hosp`.`nsiosheet` (
  `io_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `io_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `io_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `io_etc1` VARCHAR(255) NOT NULL DEFAULT '',
  `io_etc2` VARCHAR(255) NOT NULL DEFAULT '',
  `io_in_dietcal` DOUBLE NOT NULL DEFAULT 0,
  `io_in_dietcc` DOUBLE NOT NULL DEFAULT 0,
  `io_in_dietg` DOUBLE NOT NULL DEFAULT 0,
  `io_in_etc` VARCHAR(255) NOT NULL DEFAULT '',
  `io_in_etccal` DOUBLE NOT NULL DEFAULT 0,
  `io_in_etccc` DOUBLE NOT NULL DEFAULT 0,
  `io_in_fluid` DOUBLE NOT NULL DEFAULT 0,
  `io_in_fluidcc` DOUBLE NOT NULL DEFAULT 0,
  `io_in_fluidname` VARCHAR(255) NOT NULL DEFAULT '',
  `io_in_index` VARCHAR(255) NOT NULL DEFAULT '',
  `io_in_totalcal` DOUBLE NOT NULL DEFAULT 0,
  `io_in_totalcc` DOUBLE NOT NULL DEFAULT 0,
  `io_in_water` DOUBLE NOT NULL DEFAULT 0,
  `io_insign` LONGBLOB NULL,
  `io_inuser` VARCHAR(50) NOT NULL DEFAULT '',
  `io_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `io_nurse` VARCHAR(50) NOT NULL DEFAULT '',
  `io_out_etc` DOUBLE NOT NULL DEFAULT 0,
  `io_out_stool` DOUBLE NOT NULL DEFAULT 0,
  `io_out_total` DOUBLE NOT NULL DEFAULT 0,
  `io_out_urine` DOUBLE NOT NULL DEFAULT 0,
  `io_out_urinefreq` INT NOT NULL DEFAULT 0,
  `io_out_vomit` DOUBLE NOT NULL DEFAULT 0,
  `io_shift` VARCHAR(50) NOT NULL DEFAULT '',
  `io_time` VARCHAR(14) NOT NULL DEFAULT '',
  `io_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `io_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`io_auto`),
  KEY `ix_io_chart` (`io_chart`),
  KEY `ix_io_ymd` (`io_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- insulin records; frmEMRViewer.JiwonInserts InsulinListInsert, ucChartTwo.vb (인슐린)
CREATE TABLE IF NOT EXISTS `hosp`.`insulin` (
  `is_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `is_blood` VARCHAR(255) NOT NULL DEFAULT '',
  `is_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `is_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `is_memo` TEXT NOT NULL DEFAULT '',
  `is_myung` VARCHAR(255) NOT NULL DEFAULT '',
  `is_part` VARCHAR(255) NOT NULL DEFAULT '',
  `is_time` VARCHAR(14) NOT NULL DEFAULT '',
  `is_urine` VARCHAR(255) NOT NULL DEFAULT '',
  `is_volume` VARCHAR(255) NOT NULL DEFAULT '',
  `is_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `is_yscode` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`is_auto`),
  KEY `ix_is_chart` (`is_chart`),
  KEY `ix_is_ymd` (`is_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- admission nursing record; frmEMRViewer.ConsultNursingInserts insListInsert, clsSprDisp.NsIns
CREATE TABLE IF NOT EXISTS `hosp`.`ins` (
  `ins_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `ins_allergy` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_anjun` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_anjunkita` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_balymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ins_benyo` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_benyofr` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_besul` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_besulbojo` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_bogigu` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_bogigukita` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `ins_cheon` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_drink` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_drinksu` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_edu` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_etc1` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_etc2` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_etc3` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_family` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_familykwa` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_hbumwi` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_height` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_hohb` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_hojang` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_hojangkita` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_hyulab` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_ibbang` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_ibkyung` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_ibtahos` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_ibymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ins_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `ins_jujung` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_kwa` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_lastbesul` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_mabi` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_marry` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_mekbak` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_sikdan` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_sikdanymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ins_sleep` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_sleepbojo` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_smoke` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_smokesu` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_sojang` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_sojangkita` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_tuyak` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_tuyakjong` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_usik` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_webufilm` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_weight` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ins_yokchang` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_yokchangbu` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_yokchangc` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_youngyang` VARCHAR(255) NOT NULL DEFAULT '',
  `ins_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`ins_auto`),
  KEY `ix_ins_chart` (`ins_chart`),
  KEY `ix_ins_ymd` (`ins_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- admission/discharge record; frmEMRViewer.TherapyProgressInserts ssaadListInsert, clsSprDisp.Ssaad
CREATE TABLE IF NOT EXISTS `hosp`.`ssaad` (
  `aad_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `aad_after` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_anest` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_autopsy` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_bojuso` TEXT NOT NULL DEFAULT '',
  `aad_boname` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_botel` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `aad_check` VARCHAR(10) NOT NULL DEFAULT '',
  `aad_disagain` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_dismori` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_etc1` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_etc2` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_etc3` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_etc4` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_folymd` VARCHAR(8) NOT NULL DEFAULT '',
  `aad_ibymd` VARCHAR(8) NOT NULL DEFAULT '',
  `aad_ilsu` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_impro` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_infeadmi` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_infehos` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_jaeib` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `aad_junjin1` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_junjin2` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_junymd1` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_junymd2` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_juso` TEXT NOT NULL DEFAULT '',
  `aad_mater` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_neon` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_notimpro` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_nottrea` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_over48` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_post` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_recov` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_recymd` VARCHAR(8) NOT NULL DEFAULT '',
  `aad_rra` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_skcode1` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_skcode2` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_skcode3` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_skcode4` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_skmyung1` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_skmyung2` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_skmyung3` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_skmyung4` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_staff` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_sucode1` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_sucode2` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_sumyung1` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_sumyung2` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_teymd` VARCHAR(8) NOT NULL DEFAULT '',
  `aad_under48` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_within` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_yesno` VARCHAR(255) NOT NULL DEFAULT '',
  `aad_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `aad_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`aad_auto`),
  KEY `ix_aad_chart` (`aad_chart`),
  KEY `ix_aad_ymd` (`aad_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- nursing summary (간원서); frmEMRViewer.VitalFixedFormInserts ssganListInsert, clsSprDisp.TabletSsGan
CREATE TABLE IF NOT EXISTS `hosp`.`ssgan` (
  `gan_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `gan_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `gan_check` VARCHAR(10) NOT NULL DEFAULT '',
  `gan_iya` TEXT NOT NULL DEFAULT '',
  `gan_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `gan_kyung` TEXT NOT NULL DEFAULT '',
  `gan_sang` TEXT NOT NULL DEFAULT '',
  `gan_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `gan_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`gan_auto`),
  KEY `ix_gan_chart` (`gan_chart`),
  KEY `ix_gan_ymd` (`gan_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- psychiatric nursing history; frmEMRViewer.MedicationNursingInserts nsnhListInsert, clsSprDisp.Nsnh
CREATE TABLE IF NOT EXISTS `hosp`.`nsnh` (
  `nnh_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `nnh_actuality` TEXT NOT NULL DEFAULT '',
  `nnh_actualitytext` TEXT NOT NULL DEFAULT '',
  `nnh_auditory` TEXT NOT NULL DEFAULT '',
  `nnh_auditorytext` TEXT NOT NULL DEFAULT '',
  `nnh_background` TEXT NOT NULL DEFAULT '',
  `nnh_bohoja` TEXT NOT NULL DEFAULT '',
  `nnh_bohojasign` TEXT NOT NULL DEFAULT '',
  `nnh_bohojatext` TEXT NOT NULL DEFAULT '',
  `nnh_bp` TEXT NOT NULL DEFAULT '',
  `nnh_cause` TEXT NOT NULL DEFAULT '',
  `nnh_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `nnh_conduct` TEXT NOT NULL DEFAULT '',
  `nnh_conducttext` TEXT NOT NULL DEFAULT '',
  `nnh_delution` TEXT NOT NULL DEFAULT '',
  `nnh_delutiontext` TEXT NOT NULL DEFAULT '',
  `nnh_diathesis` TEXT NOT NULL DEFAULT '',
  `nnh_diathesistext` TEXT NOT NULL DEFAULT '',
  `nnh_echeck` TEXT NOT NULL DEFAULT '',
  `nnh_egigan` TEXT NOT NULL DEFAULT '',
  `nnh_emotion` TEXT NOT NULL DEFAULT '',
  `nnh_emotiontext` TEXT NOT NULL DEFAULT '',
  `nnh_familyhis` TEXT NOT NULL DEFAULT '',
  `nnh_familyhistext` TEXT NOT NULL DEFAULT '',
  `nnh_familyrelation` TEXT NOT NULL DEFAULT '',
  `nnh_forecharacter` TEXT NOT NULL DEFAULT '',
  `nnh_friendship` TEXT NOT NULL DEFAULT '',
  `nnh_friendshiptext` TEXT NOT NULL DEFAULT '',
  `nnh_future` TEXT NOT NULL DEFAULT '',
  `nnh_gyungro` TEXT NOT NULL DEFAULT '',
  `nnh_gyungrotext` TEXT NOT NULL DEFAULT '',
  `nnh_height` TEXT NOT NULL DEFAULT '',
  `nnh_hobby` TEXT NOT NULL DEFAULT '',
  `nnh_hsk` TEXT NOT NULL DEFAULT '',
  `nnh_incount` TEXT NOT NULL DEFAULT '',
  `nnh_inhospital` TEXT NOT NULL DEFAULT '',
  `nnh_intake` TEXT NOT NULL DEFAULT '',
  `nnh_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `nnh_kita` TEXT NOT NULL DEFAULT '',
  `nnh_likes` TEXT NOT NULL DEFAULT '',
  `nnh_married` TEXT NOT NULL DEFAULT '',
  `nnh_nurse` VARCHAR(50) NOT NULL DEFAULT '',
  `nnh_occupation` TEXT NOT NULL DEFAULT '',
  `nnh_outtake` TEXT NOT NULL DEFAULT '',
  `nnh_outtreat` TEXT NOT NULL DEFAULT '',
  `nnh_posture` TEXT NOT NULL DEFAULT '',
  `nnh_posturetext` TEXT NOT NULL DEFAULT '',
  `nnh_prognosis` TEXT NOT NULL DEFAULT '',
  `nnh_prognosistext` TEXT NOT NULL DEFAULT '',
  `nnh_protector` TEXT NOT NULL DEFAULT '',
  `nnh_protectortext` TEXT NOT NULL DEFAULT '',
  `nnh_pulse` TEXT NOT NULL DEFAULT '',
  `nnh_purpose` TEXT NOT NULL DEFAULT '',
  `nnh_purposetext` TEXT NOT NULL DEFAULT '',
  `nnh_recognize` TEXT NOT NULL DEFAULT '',
  `nnh_recognizetext` TEXT NOT NULL DEFAULT '',
  `nnh_religion` TEXT NOT NULL DEFAULT '',
  `nnh_riches` TEXT NOT NULL DEFAULT '',
  `nnh_sanitation` TEXT NOT NULL DEFAULT '',
  `nnh_sanitationtext` TEXT NOT NULL DEFAULT '',
  `nnh_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `nnh_sgigan` TEXT NOT NULL DEFAULT '',
  `nnh_skmyung` TEXT NOT NULL DEFAULT '',
  `nnh_skrecognize` TEXT NOT NULL DEFAULT '',
  `nnh_skrecognizetext` TEXT NOT NULL DEFAULT '',
  `nnh_sleep` TEXT NOT NULL DEFAULT '',
  `nnh_temperature` TEXT NOT NULL DEFAULT '',
  `nnh_weight` TEXT NOT NULL DEFAULT '',
  `nnh_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `nnh_yocount` TEXT NOT NULL DEFAULT '',
  `nnh_yoyang` TEXT NOT NULL DEFAULT '',
  `nnh_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  `nnh_incheck0` TEXT NOT NULL DEFAULT '',
  `nnh_incheck1` TEXT NOT NULL DEFAULT '',
  `nnh_incheck2` TEXT NOT NULL DEFAULT '',
  `nnh_incheck3` TEXT NOT NULL DEFAULT '',
  `nnh_incheck4` TEXT NOT NULL DEFAULT '',
  `nnh_incheck5` TEXT NOT NULL DEFAULT '',
  `nnh_incheck6` TEXT NOT NULL DEFAULT '',
  `nnh_incheck7` TEXT NOT NULL DEFAULT '',
  `nnh_incheck8` TEXT NOT NULL DEFAULT '',
  `nnh_incheck9` TEXT NOT NULL DEFAULT '',
  `nnh_acheck1` TEXT NOT NULL DEFAULT '',
  `nnh_acheck2` TEXT NOT NULL DEFAULT '',
  `nnh_acheck3` TEXT NOT NULL DEFAULT '',
  `nnh_acheck4` TEXT NOT NULL DEFAULT '',
  `nnh_bcheck1` TEXT NOT NULL DEFAULT '',
  `nnh_bcheck2` TEXT NOT NULL DEFAULT '',
  `nnh_bcheck3` TEXT NOT NULL DEFAULT '',
  `nnh_bcheck4` TEXT NOT NULL DEFAULT '',
  `nnh_ccheck1` TEXT NOT NULL DEFAULT '',
  `nnh_ccheck2` TEXT NOT NULL DEFAULT '',
  `nnh_ccheck3` TEXT NOT NULL DEFAULT '',
  `nnh_ccheck4` TEXT NOT NULL DEFAULT '',
  `nnh_dcheck1` TEXT NOT NULL DEFAULT '',
  `nnh_dcheck2` TEXT NOT NULL DEFAULT '',
  `nnh_dcheck3` TEXT NOT NULL DEFAULT '',
  `nnh_dcheck4` TEXT NOT NULL DEFAULT '',
  `nnh_echeck1` TEXT NOT NULL DEFAULT '',
  `nnh_echeck2` TEXT NOT NULL DEFAULT '',
  `nnh_echeck3` TEXT NOT NULL DEFAULT '',
  `nnh_echeck4` TEXT NOT NULL DEFAULT '',
  PRIMARY KEY (`nnh_auto`),
  KEY `ix_nnh_chart` (`nnh_chart`),
  KEY `ix_nnh_ymd` (`nnh_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- leave/overnight requests; frmEMRViewer.MedicationNursingInserts StayOverListInsert, 외출외박신청서 (외출외박신청서.vb, StayOverListData stand-in; columns = model fields read there)
CREATE TABLE IF NOT EXISTS `hosp`.`stayoverlist` (
  `sol_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `sol_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `sol_index` VARCHAR(50) NOT NULL DEFAULT '',
  `sol_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `sol_suname` VARCHAR(255) NOT NULL DEFAULT '',
  `sol_sex` VARCHAR(10) NOT NULL DEFAULT '',
  `sol_age` VARCHAR(50) NOT NULL DEFAULT '',
  `sol_bscode` VARCHAR(50) NOT NULL DEFAULT '',
  `sol_ibymd` VARCHAR(8) NOT NULL DEFAULT '',
  `sol_symd` VARCHAR(8) NOT NULL DEFAULT '',
  `sol_stime` VARCHAR(14) NOT NULL DEFAULT '',
  `sol_eymd` VARCHAR(8) NOT NULL DEFAULT '',
  `sol_etime` VARCHAR(14) NOT NULL DEFAULT '',
  `sol_rymd` VARCHAR(8) NOT NULL DEFAULT '',
  `sol_rtime` VARCHAR(14) NOT NULL DEFAULT '',
  `sol_reason` TEXT NOT NULL DEFAULT '',
  `sol_tel` VARCHAR(255) NOT NULL DEFAULT '',
  `sol_hptel` VARCHAR(255) NOT NULL DEFAULT '',
  `sol_guardianname` VARCHAR(255) NOT NULL DEFAULT '',
  `sol_relation` VARCHAR(255) NOT NULL DEFAULT '',
  `sol_doctor` VARCHAR(255) NOT NULL DEFAULT '',
  `sol_doctorsign` LONGBLOB NULL,
  `sol_nurse` VARCHAR(50) NOT NULL DEFAULT '',
  `sol_nursesign` LONGBLOB NULL,
  `sol_damdang` VARCHAR(255) NOT NULL DEFAULT '',
  `sol_damdangsign` LONGBLOB NULL,
  `sol_patsign` LONGBLOB NULL,
  `sol_guardsign` LONGBLOB NULL,
  `sol_dc` VARCHAR(10) NOT NULL DEFAULT '',
  PRIMARY KEY (`sol_auto`),
  KEY `ix_sol_chart` (`sol_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- seclusion/restraint records; frmEMRViewer.VitalFixedFormInserts RestRaintInsert, clsSprDisp.RestraintDrgStayOverTransfer RRDisplay (rest of the form is the cspPsyTheraphy stand-in)
CREATE TABLE IF NOT EXISTS `hosp`.`restraint` (
  `rr_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `rr_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `rr_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `rr_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `rr_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `rr_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`rr_auto`),
  KEY `ix_rr_chart` (`rr_chart`),
  KEY `ix_rr_ymd` (`rr_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- restraint monitoring rows (rrm_rrauto = rr_auto); clsSprDisp.RestraintDrgStayOverTransfer RRDisplay
CREATE TABLE IF NOT EXISTS `hosp`.`restraintmonitoring` (
  `rrm_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `rrm_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `rrm_rrauto` BIGINT NOT NULL DEFAULT 0,
  PRIMARY KEY (`rrm_auto`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- DRG check reports; frmEMRViewer.JiwonInserts DRGListInsert
CREATE TABLE IF NOT EXISTS `hosp`.`drgreport` (
  `drr_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `drr_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `drr_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `drr_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `drr_startymd` VARCHAR(8) NOT NULL DEFAULT '',
  `drr_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`drr_auto`),
  KEY `ix_drr_chart` (`drr_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- long-term-care DRG patient assessment; frmEMRViewer.MedicationNursingInserts ldrgListInsert, clsSprDisp.Ldl/LdlRead
CREATE TABLE IF NOT EXISTS `hosp`.`ltcdrglist` (
  `ldl_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `ldl_a10_a` INT NOT NULL DEFAULT 0,
  `ldl_a10_b` INT NOT NULL DEFAULT 0,
  `ldl_a10_c` INT NOT NULL DEFAULT 0,
  `ldl_a10_d` INT NOT NULL DEFAULT 0,
  `ldl_a11` INT NOT NULL DEFAULT 0,
  `ldl_a12_a` INT NOT NULL DEFAULT 0,
  `ldl_a12_b1` INT NOT NULL DEFAULT 0,
  `ldl_a12_b2` INT NOT NULL DEFAULT 0,
  `ldl_a12_b3` INT NOT NULL DEFAULT 0,
  `ldl_a12_b4` INT NOT NULL DEFAULT 0,
  `ldl_a12_b5` INT NOT NULL DEFAULT 0,
  `ldl_a12_b6` INT NOT NULL DEFAULT 0,
  `ldl_a12_b7` INT NOT NULL DEFAULT 0,
  `ldl_a12_b8` INT NOT NULL DEFAULT 0,
  `ldl_a13` INT NOT NULL DEFAULT 0,
  `ldl_a14_a` INT NOT NULL DEFAULT 0,
  `ldl_a14_b` INT NOT NULL DEFAULT 0,
  `ldl_a14_c` INT NOT NULL DEFAULT 0,
  `ldl_a14_d` INT NOT NULL DEFAULT 0,
  `ldl_a14_e` INT NOT NULL DEFAULT 0,
  `ldl_a14_f` INT NOT NULL DEFAULT 0,
  `ldl_a14_g` INT NOT NULL DEFAULT 0,
  `ldl_adl` INT NOT NULL DEFAULT 0,
  `ldl_b1` INT NOT NULL DEFAULT 0,
  `ldl_b2` TEXT NOT NULL DEFAULT '',
  `ldl_beginymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ldl_bphigh` INT NOT NULL DEFAULT 0,
  `ldl_bplow` INT NOT NULL DEFAULT 0,
  `ldl_byungsil` TEXT NOT NULL DEFAULT '',
  `ldl_c1` TEXT NOT NULL DEFAULT '',
  `ldl_c2` TEXT NOT NULL DEFAULT '',
  `ldl_c3` TEXT NOT NULL DEFAULT '',
  `ldl_c4` TEXT NOT NULL DEFAULT '',
  `ldl_c5_a` TEXT NOT NULL DEFAULT '',
  `ldl_c5_b` TEXT NOT NULL DEFAULT '',
  `ldl_c5_c` TEXT NOT NULL DEFAULT '',
  `ldl_c5_d` TEXT NOT NULL DEFAULT '',
  `ldl_c5_e` TEXT NOT NULL DEFAULT '',
  `ldl_c5_f` TEXT NOT NULL DEFAULT '',
  `ldl_c5_g` TEXT NOT NULL DEFAULT '',
  `ldl_c5_h` TEXT NOT NULL DEFAULT '',
  `ldl_c5_i` TEXT NOT NULL DEFAULT '',
  `ldl_c5_j` TEXT NOT NULL DEFAULT '',
  `ldl_c5_k` TEXT NOT NULL DEFAULT '',
  `ldl_c5_l` TEXT NOT NULL DEFAULT '',
  `ldl_c5_m` TEXT NOT NULL DEFAULT '',
  `ldl_c5_n` TEXT NOT NULL DEFAULT '',
  `ldl_c6_a` TEXT NOT NULL DEFAULT '',
  `ldl_c6_b1` INT NOT NULL DEFAULT 0,
  `ldl_c6_b2` TEXT NOT NULL DEFAULT '',
  `ldl_c7_a` INT NOT NULL DEFAULT 0,
  `ldl_c7_b1` DECIMAL(10,2) NOT NULL DEFAULT 0,
  `ldl_c7_b2` TEXT NOT NULL DEFAULT '',
  `ldl_c7_c` INT NOT NULL DEFAULT 0,
  `ldl_c7_d1` INT NOT NULL DEFAULT 0,
  `ldl_c7_d2` TEXT NOT NULL DEFAULT '',
  `ldl_career` TEXT NOT NULL DEFAULT '',
  `ldl_change` TEXT NOT NULL DEFAULT '',
  `ldl_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `ldl_d1` INT NOT NULL DEFAULT 0,
  `ldl_d10` INT NOT NULL DEFAULT 0,
  `ldl_d11` INT NOT NULL DEFAULT 0,
  `ldl_d12_a` INT NOT NULL DEFAULT 0,
  `ldl_d12_b` INT NOT NULL DEFAULT 0,
  `ldl_d12_c` INT NOT NULL DEFAULT 0,
  `ldl_d2` INT NOT NULL DEFAULT 0,
  `ldl_d3` INT NOT NULL DEFAULT 0,
  `ldl_d4` INT NOT NULL DEFAULT 0,
  `ldl_d5` INT NOT NULL DEFAULT 0,
  `ldl_d6` INT NOT NULL DEFAULT 0,
  `ldl_d7` INT NOT NULL DEFAULT 0,
  `ldl_d8` INT NOT NULL DEFAULT 0,
  `ldl_d9` INT NOT NULL DEFAULT 0,
  `ldl_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `ldl_dccert` TEXT NOT NULL DEFAULT '',
  `ldl_dcdate` VARCHAR(20) NOT NULL DEFAULT '',
  `ldl_dcuser` TEXT NOT NULL DEFAULT '',
  `ldl_doccert` TEXT NOT NULL DEFAULT '',
  `ldl_docdate` VARCHAR(20) NOT NULL DEFAULT '',
  `ldl_docsign` LONGBLOB NULL,
  `ldl_doctor` TEXT NOT NULL DEFAULT '',
  `ldl_doctorname` TEXT NOT NULL DEFAULT '',
  `ldl_docuser` TEXT NOT NULL DEFAULT '',
  `ldl_e1` INT NOT NULL DEFAULT 0,
  `ldl_e2` INT NOT NULL DEFAULT 0,
  `ldl_e3_a` INT NOT NULL DEFAULT 0,
  `ldl_e3_b` INT NOT NULL DEFAULT 0,
  `ldl_e3_c` INT NOT NULL DEFAULT 0,
  `ldl_e3_d` INT NOT NULL DEFAULT 0,
  `ldl_e3_e` INT NOT NULL DEFAULT 0,
  `ldl_e3_f` INT NOT NULL DEFAULT 0,
  `ldl_e3_g` INT NOT NULL DEFAULT 0,
  `ldl_e3_g1` TEXT NOT NULL DEFAULT '',
  `ldl_e3_h` INT NOT NULL DEFAULT 0,
  `ldl_e4` INT NOT NULL DEFAULT 0,
  `ldl_enctype` VARCHAR(10) NOT NULL DEFAULT '',
  `ldl_etc1` TEXT NOT NULL DEFAULT '',
  `ldl_etc10` TEXT NOT NULL DEFAULT '',
  `ldl_etc11` TEXT NOT NULL DEFAULT '',
  `ldl_etc12` TEXT NOT NULL DEFAULT '',
  `ldl_etc13` TEXT NOT NULL DEFAULT '',
  `ldl_etc14` TEXT NOT NULL DEFAULT '',
  `ldl_etc15` TEXT NOT NULL DEFAULT '',
  `ldl_etc16` TEXT NOT NULL DEFAULT '',
  `ldl_etc17` TEXT NOT NULL DEFAULT '',
  `ldl_etc18` TEXT NOT NULL DEFAULT '',
  `ldl_etc19` TEXT NOT NULL DEFAULT '',
  `ldl_etc2` TEXT NOT NULL DEFAULT '',
  `ldl_etc20` TEXT NOT NULL DEFAULT '',
  `ldl_etc3` TEXT NOT NULL DEFAULT '',
  `ldl_etc4` TEXT NOT NULL DEFAULT '',
  `ldl_etc5` TEXT NOT NULL DEFAULT '',
  `ldl_etc6` TEXT NOT NULL DEFAULT '',
  `ldl_etc7` TEXT NOT NULL DEFAULT '',
  `ldl_etc8` TEXT NOT NULL DEFAULT '',
  `ldl_etc9` TEXT NOT NULL DEFAULT '',
  `ldl_f1_a` INT NOT NULL DEFAULT 0,
  `ldl_f1_a1_a` TEXT NOT NULL DEFAULT '',
  `ldl_f1_a1_b1` INT NOT NULL DEFAULT 0,
  `ldl_f1_a1_b2` INT NOT NULL DEFAULT 0,
  `ldl_f1_a2_a` TEXT NOT NULL DEFAULT '',
  `ldl_f1_a2_b1` DECIMAL(10,2) NOT NULL DEFAULT 0,
  `ldl_f1_a2_b2` TEXT NOT NULL DEFAULT '',
  `ldl_f1_aa` INT NOT NULL DEFAULT 0,
  `ldl_f1_ab` INT NOT NULL DEFAULT 0,
  `ldl_f1_b` INT NOT NULL DEFAULT 0,
  `ldl_f1_c` INT NOT NULL DEFAULT 0,
  `ldl_f1_d` INT NOT NULL DEFAULT 0,
  `ldl_f1_e` INT NOT NULL DEFAULT 0,
  `ldl_f1_f` INT NOT NULL DEFAULT 0,
  `ldl_f1_g` INT NOT NULL DEFAULT 0,
  `ldl_f1_h` INT NOT NULL DEFAULT 0,
  `ldl_f1_i` INT NOT NULL DEFAULT 0,
  `ldl_f1_j` INT NOT NULL DEFAULT 0,
  `ldl_f1_k` INT NOT NULL DEFAULT 0,
  `ldl_f1_l` INT NOT NULL DEFAULT 0,
  `ldl_f1_m` INT NOT NULL DEFAULT 0,
  `ldl_f1_n` INT NOT NULL DEFAULT 0,
  `ldl_f1_o` INT NOT NULL DEFAULT 0,
  `ldl_f1_p` INT NOT NULL DEFAULT 0,
  `ldl_f1_q` INT NOT NULL DEFAULT 0,
  `ldl_f1_r` INT NOT NULL DEFAULT 0,
  `ldl_f1_s` INT NOT NULL DEFAULT 0,
  `ldl_f1_t` INT NOT NULL DEFAULT 0,
  `ldl_f1_u` INT NOT NULL DEFAULT 0,
  `ldl_f1_v` INT NOT NULL DEFAULT 0,
  `ldl_f1_w` INT NOT NULL DEFAULT 0,
  `ldl_f1_x` INT NOT NULL DEFAULT 0,
  `ldl_f1_y` INT NOT NULL DEFAULT 0,
  `ldl_f1_z` INT NOT NULL DEFAULT 0,
  `ldl_f2_a` INT NOT NULL DEFAULT 0,
  `ldl_f2_b` INT NOT NULL DEFAULT 0,
  `ldl_f2_c` INT NOT NULL DEFAULT 0,
  `ldl_f2_d` INT NOT NULL DEFAULT 0,
  `ldl_f2_e` INT NOT NULL DEFAULT 0,
  `ldl_f2_f` INT NOT NULL DEFAULT 0,
  `ldl_f2_g` INT NOT NULL DEFAULT 0,
  `ldl_f2_h` INT NOT NULL DEFAULT 0,
  `ldl_g1_a` INT NOT NULL DEFAULT 0,
  `ldl_g1_a1` DECIMAL(10,2) NOT NULL DEFAULT 0,
  `ldl_g1_a2` INT NOT NULL DEFAULT 0,
  `ldl_g1_b` INT NOT NULL DEFAULT 0,
  `ldl_g1_c` INT NOT NULL DEFAULT 0,
  `ldl_g1_d` INT NOT NULL DEFAULT 0,
  `ldl_g1_e` INT NOT NULL DEFAULT 0,
  `ldl_g1_f` INT NOT NULL DEFAULT 0,
  `ldl_g1_g` INT NOT NULL DEFAULT 0,
  `ldl_g2_a` INT NOT NULL DEFAULT 0,
  `ldl_g2_b` INT NOT NULL DEFAULT 0,
  `ldl_g2_b1` INT NOT NULL DEFAULT 0,
  `ldl_g2_b2` INT NOT NULL DEFAULT 0,
  `ldl_g2_b3` INT NOT NULL DEFAULT 0,
  `ldl_g2_c` INT NOT NULL DEFAULT 0,
  `ldl_g3_a` INT NOT NULL DEFAULT 0,
  `ldl_g3_b` INT NOT NULL DEFAULT 0,
  `ldl_g4` INT NOT NULL DEFAULT 0,
  `ldl_gubun` VARCHAR(10) NOT NULL DEFAULT '',
  `ldl_h1` INT NOT NULL DEFAULT 0,
  `ldl_h21_a` INT NOT NULL DEFAULT 0,
  `ldl_h21_b1` DECIMAL(10,2) NOT NULL DEFAULT 0,
  `ldl_h21_b2` TEXT NOT NULL DEFAULT '',
  `ldl_h22` INT NOT NULL DEFAULT 0,
  `ldl_h23_a` INT NOT NULL DEFAULT 0,
  `ldl_h23_b1` DECIMAL(10,2) NOT NULL DEFAULT 0,
  `ldl_h23_b2` TEXT NOT NULL DEFAULT '',
  `ldl_h3_a` INT NOT NULL DEFAULT 0,
  `ldl_h3_b` INT NOT NULL DEFAULT 0,
  `ldl_h4_a` TEXT NOT NULL DEFAULT '',
  `ldl_h4_b` TEXT NOT NULL DEFAULT '',
  `ldl_i1_a1` INT NOT NULL DEFAULT 0,
  `ldl_i1_a2` INT NOT NULL DEFAULT 0,
  `ldl_i1_a3` INT NOT NULL DEFAULT 0,
  `ldl_i1_a4` INT NOT NULL DEFAULT 0,
  `ldl_i1_b1` INT NOT NULL DEFAULT 0,
  `ldl_i1_b2` INT NOT NULL DEFAULT 0,
  `ldl_i1_b3` INT NOT NULL DEFAULT 0,
  `ldl_i1_b4` INT NOT NULL DEFAULT 0,
  `ldl_i2_a` INT NOT NULL DEFAULT 0,
  `ldl_i2_b` TEXT NOT NULL DEFAULT '',
  `ldl_i3` INT NOT NULL DEFAULT 0,
  `ldl_i4_a` INT NOT NULL DEFAULT 0,
  `ldl_i4_b` INT NOT NULL DEFAULT 0,
  `ldl_i4_b1` INT NOT NULL DEFAULT 0,
  `ldl_i4_b2` INT NOT NULL DEFAULT 0,
  `ldl_i4_c` INT NOT NULL DEFAULT 0,
  `ldl_i4_d` INT NOT NULL DEFAULT 0,
  `ldl_i4_e` INT NOT NULL DEFAULT 0,
  `ldl_i5_a` INT NOT NULL DEFAULT 0,
  `ldl_i5_b` INT NOT NULL DEFAULT 0,
  `ldl_i5_c` INT NOT NULL DEFAULT 0,
  `ldl_i5_d` INT NOT NULL DEFAULT 0,
  `ldl_i5_d1` INT NOT NULL DEFAULT 0,
  `ldl_i5_d2` INT NOT NULL DEFAULT 0,
  `ldl_i5_e` INT NOT NULL DEFAULT 0,
  `ldl_i5_e1` INT NOT NULL DEFAULT 0,
  `ldl_i5_e2` INT NOT NULL DEFAULT 0,
  `ldl_i5_f` INT NOT NULL DEFAULT 0,
  `ldl_i5_g` INT NOT NULL DEFAULT 0,
  `ldl_ibymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ldl_incert` TEXT NOT NULL DEFAULT '',
  `ldl_index` VARCHAR(50) NOT NULL DEFAULT '',
  `ldl_insertdate` VARCHAR(20) NOT NULL DEFAULT '',
  `ldl_insign` LONGBLOB NULL,
  `ldl_j1` INT NOT NULL DEFAULT 0,
  `ldl_j2` INT NOT NULL DEFAULT 0,
  `ldl_j3` INT NOT NULL DEFAULT 0,
  `ldl_j4` INT NOT NULL DEFAULT 0,
  `ldl_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `ldl_jumin` TEXT NOT NULL DEFAULT '',
  `ldl_k1_a` INT NOT NULL DEFAULT 0,
  `ldl_k1_b` INT NOT NULL DEFAULT 0,
  `ldl_k1_c` INT NOT NULL DEFAULT 0,
  `ldl_k1_d` INT NOT NULL DEFAULT 0,
  `ldl_k1_e` INT NOT NULL DEFAULT 0,
  `ldl_k1_e1` DECIMAL(10,2) NOT NULL DEFAULT 0,
  `ldl_k1_e2` INT NOT NULL DEFAULT 0,
  `ldl_k1_f` INT NOT NULL DEFAULT 0,
  `ldl_k1_g` INT NOT NULL DEFAULT 0,
  `ldl_k1_h` INT NOT NULL DEFAULT 0,
  `ldl_k1_i` INT NOT NULL DEFAULT 0,
  `ldl_k1_j` INT NOT NULL DEFAULT 0,
  `ldl_k1_j1` INT NOT NULL DEFAULT 0,
  `ldl_k1_j2` INT NOT NULL DEFAULT 0,
  `ldl_k1_k` INT NOT NULL DEFAULT 0,
  `ldl_k1_l` INT NOT NULL DEFAULT 0,
  `ldl_k2` INT NOT NULL DEFAULT 0,
  `ldl_linetext` TEXT NOT NULL DEFAULT '',
  `ldl_nai` VARCHAR(50) NOT NULL DEFAULT '',
  `ldl_nurcert` TEXT NOT NULL DEFAULT '',
  `ldl_nurdate` VARCHAR(20) NOT NULL DEFAULT '',
  `ldl_nursign` LONGBLOB NULL,
  `ldl_nuruser` TEXT NOT NULL DEFAULT '',
  `ldl_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `ldl_sex` VARCHAR(10) NOT NULL DEFAULT '',
  `ldl_startymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ldl_stay` TEXT NOT NULL DEFAULT '',
  `ldl_suname` TEXT NOT NULL DEFAULT '',
  `ldl_tester` TEXT NOT NULL DEFAULT '',
  `ldl_upcert` TEXT NOT NULL DEFAULT '',
  `ldl_updatedate` VARCHAR(20) NOT NULL DEFAULT '',
  `ldl_updateuser` TEXT NOT NULL DEFAULT '',
  `ldl_username` VARCHAR(50) NOT NULL DEFAULT '',
  `ldl_version` VARCHAR(50) NOT NULL DEFAULT '',
  `ldl_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ldl_yoyangkiho` TEXT NOT NULL DEFAULT '',
  `ldl_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`ldl_auto`),
  KEY `ix_ldl_chart` (`ldl_chart`),
  KEY `ix_ldl_ymd` (`ldl_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- support-department order headers (gd01); frmEMRViewer.JiwonInserts JiwonListInsert, frmEMRViewer.TherapyProgressInserts, clsSprDispGS, frmEMRViewer.FormListInserts CheopListInsert
CREATE TABLE IF NOT EXISTS `hosp`.`gd01` (
  `gd_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `gd_chamgo` TEXT NOT NULL DEFAULT '',
  `gd_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `gd_cusername` VARCHAR(50) NOT NULL DEFAULT '',
  `gd_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `gd_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `gd_nai` VARCHAR(50) NOT NULL DEFAULT '',
  `gd_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `gd_sex` VARCHAR(10) NOT NULL DEFAULT '',
  `gd_suname` VARCHAR(255) NOT NULL DEFAULT '',
  `gd_time` VARCHAR(14) NOT NULL DEFAULT '',
  `gd_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `gd_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `gd_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`gd_auto`),
  KEY `ix_gd_chart` (`gd_chart`),
  KEY `ix_gd_ymd` (`gd_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- support-department order headers (gd02); frmEMRViewer.JiwonInserts JiwonListInsert, frmEMRViewer.TherapyProgressInserts, clsSprDispGS, frmEMRViewer.FormListInserts CheopListInsert
CREATE TABLE IF NOT EXISTS `hosp`.`gd02` LIKE `hosp`.`gd01`;

-- support-department order headers (gd03); frmEMRViewer.JiwonInserts JiwonListInsert, frmEMRViewer.TherapyProgressInserts, clsSprDispGS, frmEMRViewer.FormListInserts CheopListInsert
CREATE TABLE IF NOT EXISTS `hosp`.`gd03` LIKE `hosp`.`gd01`;

-- support-department order headers (gd04); frmEMRViewer.JiwonInserts JiwonListInsert, frmEMRViewer.TherapyProgressInserts, clsSprDispGS, frmEMRViewer.FormListInserts CheopListInsert
CREATE TABLE IF NOT EXISTS `hosp`.`gd04` LIKE `hosp`.`gd01`;

-- support-department order headers (gd05); frmEMRViewer.JiwonInserts JiwonListInsert, frmEMRViewer.TherapyProgressInserts, clsSprDispGS, frmEMRViewer.FormListInserts CheopListInsert
CREATE TABLE IF NOT EXISTS `hosp`.`gd05` LIKE `hosp`.`gd01`;

-- support-department order headers (hgd01); frmEMRViewer.JiwonInserts JiwonListInsert, frmEMRViewer.TherapyProgressInserts, clsSprDispGS, frmEMRViewer.FormListInserts CheopListInsert
CREATE TABLE IF NOT EXISTS `hosp`.`hgd01` LIKE `hosp`.`gd01`;

-- support-department order headers (hgd02); frmEMRViewer.JiwonInserts JiwonListInsert, frmEMRViewer.TherapyProgressInserts, clsSprDispGS, frmEMRViewer.FormListInserts CheopListInsert
CREATE TABLE IF NOT EXISTS `hosp`.`hgd02` LIKE `hosp`.`gd01`;

-- support-department order headers (hgd03); frmEMRViewer.JiwonInserts JiwonListInsert, frmEMRViewer.TherapyProgressInserts, clsSprDispGS, frmEMRViewer.FormListInserts CheopListInsert
CREATE TABLE IF NOT EXISTS `hosp`.`hgd03` LIKE `hosp`.`gd01`;

-- Monthly order-detail tables ch<yyyyMM> / hch<yyyyMM> and lab results la<yyyyMM> live in hosp (the code reads them in WSREC.DBDir).
-- Create other months with: CREATE TABLE IF NOT EXISTS hosp.ch202701 LIKE hosp.ch202612;

-- order details per month; clsSprDisp.Jiwon jiwonFormDisplay, clsSprDisp.PtProgress, clsSprDispGS
CREATE TABLE IF NOT EXISTS `hosp`.`ch202612` (
  `ch_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `ch_gdauto` BIGINT NOT NULL DEFAULT 0,
  `ch_jrauto` BIGINT NOT NULL DEFAULT 0,
  `ch_jyauto` BIGINT NOT NULL DEFAULT 0,
  `ch_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `ch_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `ch_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ch_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `ch_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  `ch_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `ch_gubun` VARCHAR(10) NOT NULL DEFAULT '',
  `ch_chk` VARCHAR(10) NOT NULL DEFAULT '',
  `ch_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `ch_yscode` VARCHAR(50) NOT NULL DEFAULT '',
  `ch_myung` VARCHAR(255) NOT NULL DEFAULT '',
  `ch_subcode` VARCHAR(50) NOT NULL DEFAULT '',
  `ch_submyung` VARCHAR(255) NOT NULL DEFAULT '',
  `ch_ilto` DECIMAL(12,3) NOT NULL DEFAULT 0,
  `ch_haesu` DECIMAL(12,3) NOT NULL DEFAULT 0,
  `ch_chongto` DECIMAL(12,3) NOT NULL DEFAULT 0,
  `ch_yongbup` VARCHAR(255) NOT NULL DEFAULT '',
  `ch_sutakchk` VARCHAR(255) NOT NULL DEFAULT '',
  `ch_mcodegubun` VARCHAR(255) NOT NULL DEFAULT '',
  `ch_savechk` VARCHAR(255) NOT NULL DEFAULT '',
  `ch_etc4` VARCHAR(255) NOT NULL DEFAULT '',
  `ch_etc5` VARCHAR(255) NOT NULL DEFAULT '',
  `ch_acdate` VARCHAR(20) NOT NULL DEFAULT '',
  `ch_indate` VARCHAR(20) NOT NULL DEFAULT '',
  `ch_opdate` VARCHAR(20) NOT NULL DEFAULT '',
  `ch_values` VARCHAR(255) NOT NULL DEFAULT '',
  `ch_sebugubun` VARCHAR(255) NOT NULL DEFAULT '',
  `ch_opuser` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`ch_auto`),
  KEY `ix_ch_chart` (`ch_chart`),
  KEY `ix_ch_gdauto` (`ch_gdauto`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- hanbang order details per month; clsSprDisp.CheopEMRForm/FoodOperationHjiwon, frmEMRViewer.FormListInserts CheopListInsert, frmEMRViewer.PsyCertificateTransferInserts
CREATE TABLE IF NOT EXISTS `hosp`.`hch202612` LIKE `hosp`.`ch202612`;

-- lab results per month; clsSprDisp.Jiwon
CREATE TABLE IF NOT EXISTS `hosp`.`la202612` (
  `la_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `la_acdate` VARCHAR(20) NOT NULL DEFAULT '',
  `la_chauto` BIGINT NOT NULL DEFAULT 0,
  `la_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `la_dup` INT NOT NULL DEFAULT 0,
  `la_gdauto` BIGINT NOT NULL DEFAULT 0,
  `la_indate` VARCHAR(20) NOT NULL DEFAULT '',
  `la_jungsang` VARCHAR(255) NOT NULL DEFAULT '',
  `la_key` VARCHAR(255) NOT NULL DEFAULT '',
  `la_opdate` VARCHAR(20) NOT NULL DEFAULT '',
  `la_subcode` VARCHAR(50) NOT NULL DEFAULT '',
  `la_submyung` VARCHAR(255) NOT NULL DEFAULT '',
  `la_values` VARCHAR(255) NOT NULL DEFAULT '',
  `la_chart` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`la_auto`),
  KEY `ix_la_chart` (`la_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- hanbang herbal prescriptions (joined to hch on jrauto/jyauto/saup/ymd); clsSprDisp.CheopEMRForm, frmEMRViewer.FormListInserts/PsyCertificateTransferInserts
CREATE TABLE IF NOT EXISTS `hosp`.`hcheopdata` (
  `cd_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `cd_jrauto` BIGINT NOT NULL DEFAULT 0,
  `cd_jyauto` BIGINT NOT NULL DEFAULT 0,
  `cd_myung` TEXT NOT NULL DEFAULT '',
  `cd_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `cd_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  PRIMARY KEY (`cd_auto`),
  KEY `ix_cd_ymd` (`cd_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- physical therapy plan rows (pl_chauto = ch_auto); clsSprDispGS physicaltherapyFormDisplay
CREATE TABLE IF NOT EXISTS `hosp`.`ptlist` (
  `pl_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `pl_chauto` BIGINT NOT NULL DEFAULT 0,
  `pl_chk` VARCHAR(10) NOT NULL DEFAULT '',
  `pl_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `pl_etime` VARCHAR(14) NOT NULL DEFAULT '',
  `pl_opsign` LONGBLOB NULL,
  `pl_opuser` VARCHAR(50) NOT NULL DEFAULT '',
  `pl_stime` VARCHAR(14) NOT NULL DEFAULT '',
  `pl_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  PRIMARY KEY (`pl_auto`),
  KEY `ix_pl_ymd` (`pl_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- physical therapy plan rows (pl_chauto = ch_auto); clsSprDispGS physicaltherapyFormDisplay
CREATE TABLE IF NOT EXISTS `hosp`.`hptlist` LIKE `hosp`.`ptlist`;

-- physical therapy progress; frmEMRViewer.TherapyProgressInserts ptprogressInsert, clsSprDisp.PtProgress
CREATE TABLE IF NOT EXISTS `hosp`.`ptprogress` (
  `pp_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `pp_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `pp_chauto` BIGINT NOT NULL DEFAULT 0,
  `pp_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `pp_insign` LONGBLOB NULL,
  `pp_operator` VARCHAR(255) NOT NULL DEFAULT '',
  `pp_progress` TEXT NOT NULL DEFAULT '',
  `pp_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `pp_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `pp_yscode` VARCHAR(50) NOT NULL DEFAULT '',
  `pp_ysmyung` VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (`pp_auto`),
  KEY `ix_pp_chart` (`pp_chart`),
  KEY `ix_pp_ymd` (`pp_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- radiology reports; frmEMRViewer.ConsultNursingInserts breportListInsert, clsSprDisp.Jiwon/JiwonSubBreport
CREATE TABLE IF NOT EXISTS `hosp`.`breport` (
  `bre_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `bre_balhangymd` VARCHAR(8) NOT NULL DEFAULT '',
  `bre_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `bre_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `bre_docname` VARCHAR(255) NOT NULL DEFAULT '',
  `bre_etc2` VARCHAR(255) NOT NULL DEFAULT '',
  `bre_etc3` VARCHAR(255) NOT NULL DEFAULT '',
  `bre_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `bre_jrauto` BIGINT NOT NULL DEFAULT 0,
  `bre_jyauto` BIGINT NOT NULL DEFAULT 0,
  `bre_myung` VARCHAR(255) NOT NULL DEFAULT '',
  `bre_num` VARCHAR(50) NOT NULL DEFAULT '',
  `bre_opdate` VARCHAR(20) NOT NULL DEFAULT '',
  `bre_result` TEXT NOT NULL DEFAULT '',
  `bre_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `bre_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `bre_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `bre_yscode` VARCHAR(50) NOT NULL DEFAULT '',
  `bre_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`bre_auto`),
  KEY `ix_bre_chart` (`bre_chart`),
  KEY `ix_bre_ymd` (`bre_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- eye-exam results (in_header 1 = header row; in_var0..in_var99 = InputModel.var(i)); frmEMRViewer.ConsultNursingInserts InputInsert, 검안실검사결과 (검안실검사결과.vb, InputData stand-in)
CREATE TABLE IF NOT EXISTS `hosp`.`input` (
  `in_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `in_gubun` VARCHAR(10) NOT NULL DEFAULT '',
  `in_header` TEXT NOT NULL DEFAULT '',
  `in_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `in_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `in_time` VARCHAR(14) NOT NULL DEFAULT '',
  `in_rl` TEXT NOT NULL DEFAULT '',
  `in_section` VARCHAR(50) NOT NULL DEFAULT '',
  `in_user` TEXT NOT NULL DEFAULT '',
  `in_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `in_var0` TEXT NOT NULL DEFAULT '',
  `in_var1` TEXT NOT NULL DEFAULT '',
  `in_var2` TEXT NOT NULL DEFAULT '',
  `in_var3` TEXT NOT NULL DEFAULT '',
  `in_var4` TEXT NOT NULL DEFAULT '',
  `in_var5` TEXT NOT NULL DEFAULT '',
  `in_var6` TEXT NOT NULL DEFAULT '',
  `in_var7` TEXT NOT NULL DEFAULT '',
  `in_var8` TEXT NOT NULL DEFAULT '',
  `in_var9` TEXT NOT NULL DEFAULT '',
  `in_var10` TEXT NOT NULL DEFAULT '',
  `in_var11` TEXT NOT NULL DEFAULT '',
  `in_var12` TEXT NOT NULL DEFAULT '',
  `in_var13` TEXT NOT NULL DEFAULT '',
  `in_var14` TEXT NOT NULL DEFAULT '',
  `in_var15` TEXT NOT NULL DEFAULT '',
  `in_var16` TEXT NOT NULL DEFAULT '',
  `in_var17` TEXT NOT NULL DEFAULT '',
  `in_var18` TEXT NOT NULL DEFAULT '',
  `in_var19` TEXT NOT NULL DEFAULT '',
  `in_var20` TEXT NOT NULL DEFAULT '',
  `in_var21` TEXT NOT NULL DEFAULT '',
  `in_var22` TEXT NOT NULL DEFAULT '',
  `in_var23` TEXT NOT NULL DEFAULT '',
  `in_var24` TEXT NOT NULL DEFAULT '',
  `in_var25` TEXT NOT NULL DEFAULT '',
  `in_var26` TEXT NOT NULL DEFAULT '',
  `in_var27` TEXT NOT NULL DEFAULT '',
  `in_var28` TEXT NOT NULL DEFAULT '',
  `in_var29` TEXT NOT NULL DEFAULT '',
  `in_var30` TEXT NOT NULL DEFAULT '',
  `in_var31` TEXT NOT NULL DEFAULT '',
  `in_var32` TEXT NOT NULL DEFAULT '',
  `in_var33` TEXT NOT NULL DEFAULT '',
  `in_var34` TEXT NOT NULL DEFAULT '',
  `in_var35` TEXT NOT NULL DEFAULT '',
  `in_var36` TEXT NOT NULL DEFAULT '',
  `in_var37` TEXT NOT NULL DEFAULT '',
  `in_var38` TEXT NOT NULL DEFAULT '',
  `in_var39` TEXT NOT NULL DEFAULT '',
  `in_var40` TEXT NOT NULL DEFAULT '',
  `in_var41` TEXT NOT NULL DEFAULT '',
  `in_var42` TEXT NOT NULL DEFAULT '',
  `in_var43` TEXT NOT NULL DEFAULT '',
  `in_var44` TEXT NOT NULL DEFAULT '',
  `in_var45` TEXT NOT NULL DEFAULT '',
  `in_var46` TEXT NOT NULL DEFAULT '',
  `in_var47` TEXT NOT NULL DEFAULT '',
  `in_var48` TEXT NOT NULL DEFAULT '',
  `in_var49` TEXT NOT NULL DEFAULT '',
  `in_var50` TEXT NOT NULL DEFAULT '',
  `in_var51` TEXT NOT NULL DEFAULT '',
  `in_var52` TEXT NOT NULL DEFAULT '',
  `in_var53` TEXT NOT NULL DEFAULT '',
  `in_var54` TEXT NOT NULL DEFAULT '',
  `in_var55` TEXT NOT NULL DEFAULT '',
  `in_var56` TEXT NOT NULL DEFAULT '',
  `in_var57` TEXT NOT NULL DEFAULT '',
  `in_var58` TEXT NOT NULL DEFAULT '',
  `in_var59` TEXT NOT NULL DEFAULT '',
  `in_var60` TEXT NOT NULL DEFAULT '',
  `in_var61` TEXT NOT NULL DEFAULT '',
  `in_var62` TEXT NOT NULL DEFAULT '',
  `in_var63` TEXT NOT NULL DEFAULT '',
  `in_var64` TEXT NOT NULL DEFAULT '',
  `in_var65` TEXT NOT NULL DEFAULT '',
  `in_var66` TEXT NOT NULL DEFAULT '',
  `in_var67` TEXT NOT NULL DEFAULT '',
  `in_var68` TEXT NOT NULL DEFAULT '',
  `in_var69` TEXT NOT NULL DEFAULT '',
  `in_var70` TEXT NOT NULL DEFAULT '',
  `in_var71` TEXT NOT NULL DEFAULT '',
  `in_var72` TEXT NOT NULL DEFAULT '',
  `in_var73` TEXT NOT NULL DEFAULT '',
  `in_var74` TEXT NOT NULL DEFAULT '',
  `in_var75` TEXT NOT NULL DEFAULT '',
  `in_var76` TEXT NOT NULL DEFAULT '',
  `in_var77` TEXT NOT NULL DEFAULT '',
  `in_var78` TEXT NOT NULL DEFAULT '',
  `in_var79` TEXT NOT NULL DEFAULT '',
  `in_var80` TEXT NOT NULL DEFAULT '',
  `in_var81` TEXT NOT NULL DEFAULT '',
  `in_var82` TEXT NOT NULL DEFAULT '',
  `in_var83` TEXT NOT NULL DEFAULT '',
  `in_var84` TEXT NOT NULL DEFAULT '',
  `in_var85` TEXT NOT NULL DEFAULT '',
  `in_var86` TEXT NOT NULL DEFAULT '',
  `in_var87` TEXT NOT NULL DEFAULT '',
  `in_var88` TEXT NOT NULL DEFAULT '',
  `in_var89` TEXT NOT NULL DEFAULT '',
  `in_var90` TEXT NOT NULL DEFAULT '',
  `in_var91` TEXT NOT NULL DEFAULT '',
  `in_var92` TEXT NOT NULL DEFAULT '',
  `in_var93` TEXT NOT NULL DEFAULT '',
  `in_var94` TEXT NOT NULL DEFAULT '',
  `in_var95` TEXT NOT NULL DEFAULT '',
  `in_var96` TEXT NOT NULL DEFAULT '',
  `in_var97` TEXT NOT NULL DEFAULT '',
  `in_var98` TEXT NOT NULL DEFAULT '',
  `in_var99` TEXT NOT NULL DEFAULT '',
  PRIMARY KEY (`in_auto`),
  KEY `ix_in_chart` (`in_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- SMILE OP records (image drawn by the PrintManager stand-in); frmEMRViewer.FormListInserts EyeOpInsert, clsSprDisp.MdInputEyeOp EyeOpDisplay
CREATE TABLE IF NOT EXISTS `hosp`.`eyeop` (
  `eo_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `eo_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `eo_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `eo_image` LONGBLOB NULL,
  `eo_dc` VARCHAR(10) NOT NULL DEFAULT '',
  PRIMARY KEY (`eo_auto`),
  KEY `ix_eo_chart` (`eo_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- meal/diet records; frmEMRViewer.ConsultNursingInserts/JiwonInserts, clsSprDisp.BesikList, clsSprDisp.EMR.FoodManagement
CREATE TABLE IF NOT EXISTS `hosp`.`besiklist` (
  `bl_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `bl_b_bgubun` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_b_bname` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_b_calory` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_b_cancel` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_b_chk` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_b_gubun` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_b_memo` TEXT NOT NULL DEFAULT '',
  `bl_b_name` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_bscode` VARCHAR(50) NOT NULL DEFAULT '',
  `bl_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `bl_d_bgubun` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_d_bname` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_d_calory` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_d_cancel` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_d_chk` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_d_gubun` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_d_memo` TEXT NOT NULL DEFAULT '',
  `bl_d_name` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_k_bgubun` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_k_bname` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_k_calory` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_k_cancel` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_k_chk` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_k_gubun` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_k_memo` TEXT NOT NULL DEFAULT '',
  `bl_k_name` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_l_bgubun` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_l_bname` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_l_calory` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_l_cancel` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_l_chk` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_l_gubun` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_l_memo` TEXT NOT NULL DEFAULT '',
  `bl_l_name` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `bl_ycheck` VARCHAR(255) NOT NULL DEFAULT '',
  `bl_ydate` VARCHAR(20) NOT NULL DEFAULT '',
  `bl_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `bl_ymemo` TEXT NOT NULL DEFAULT '',
  `bl_yuser` VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (`bl_auto`),
  KEY `ix_bl_chart` (`bl_chart`),
  KEY `ix_bl_ymd` (`bl_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- operations; frmEMRViewer.TherapyProgressInserts OperationSubInsert, clsSprDisp.FoodOperationHjiwon (OperationData stand-in)
CREATE TABLE IF NOT EXISTS `hosp`.`operation` (
  `op_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `op_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `op_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `op_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `op_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `op_symd` VARCHAR(8) NOT NULL DEFAULT '',
  `op_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `op_y_symd` VARCHAR(8) NOT NULL DEFAULT '',
  `op_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`op_auto`),
  KEY `ix_op_chart` (`op_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- operation details (os_opauto = op_auto); frmEMRViewer.TherapyProgressInserts, clsSprDisp.FoodOperationHjiwon (OperationSubData stand-in)
CREATE TABLE IF NOT EXISTS `hosp`.`operationsub` (
  `os_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `os_opauto` BIGINT NOT NULL DEFAULT 0,
  `os_opname` VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (`os_auto`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- psychotherapy sessions; frmEMRViewer.PsyCertificateTransferInserts PsyTherapyInsert, clsSprDisp.Psy
CREATE TABLE IF NOT EXISTS `hosp`.`psysingletherapy` (
  `ps_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `ps_cancel` VARCHAR(10) NOT NULL DEFAULT '',
  `ps_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `ps_gubun` VARCHAR(10) NOT NULL DEFAULT '',
  `ps_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `ps_pgauto` BIGINT NOT NULL DEFAULT 0,
  `ps_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `ps_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `ps_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ps_content` TEXT NOT NULL DEFAULT '',
  `ps_docsign` LONGBLOB NULL,
  `ps_insign` LONGBLOB NULL,
  `ps_program` VARCHAR(255) NOT NULL DEFAULT '',
  `ps_username` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`ps_auto`),
  KEY `ix_ps_chart` (`ps_chart`),
  KEY `ix_ps_ymd` (`ps_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- group psychotherapy (pg_docsign); clsSprDisp.Psy
CREATE TABLE IF NOT EXISTS `hosp`.`psygrouptherapy` (
  `pg_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `pg_docsign` LONGBLOB NULL,
  PRIMARY KEY (`pg_auto`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- certificate form names; frmEMRViewer.FormListSetting SelectCheckEvent
CREATE TABLE IF NOT EXISTS `hosp`.`certificateform` (
  `cf_form` VARCHAR(50) NOT NULL DEFAULT '',
  `cf_formname` VARCHAR(255) NOT NULL DEFAULT '',
  KEY `ix_cf_form` (`cf_form`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- issued certificates; frmEMRViewer.PsyCertificateTransferInserts CertiFicateFormListInsert
CREATE TABLE IF NOT EXISTS `hosp`.`certificatelist` (
  `cl_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `cl_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `cl_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `cl_balhang` VARCHAR(8) NOT NULL DEFAULT '',
  `cl_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `cl_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  `cl_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `cl_form` VARCHAR(50) NOT NULL DEFAULT '',
  `cl_formname` VARCHAR(255) NOT NULL DEFAULT '',
  `cl_version` VARCHAR(50) NOT NULL DEFAULT '',
  `cl_num` VARCHAR(50) NOT NULL DEFAULT '',
  `cl_dc` VARCHAR(10) NOT NULL DEFAULT '',
  PRIMARY KEY (`cl_auto`),
  KEY `ix_cl_chart` (`cl_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- claim batches per month (cl_ym); frm청구환자리스트 (frm청구환자리스트.vb)
CREATE TABLE IF NOT EXISTS `hosp`.`chasulist` (
  `cl_ym` VARCHAR(6) NOT NULL DEFAULT '',
  `cl_yh` VARCHAR(255) NOT NULL DEFAULT '',
  `cl_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `cl_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `cl_sde` VARCHAR(255) NOT NULL DEFAULT '',
  `cl_gubun` VARCHAR(10) NOT NULL DEFAULT '',
  `cl_chasu` VARCHAR(255) NOT NULL DEFAULT '',
  `cl_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  `cl_week` VARCHAR(255) NOT NULL DEFAULT '',
  `cl_chunggu` VARCHAR(255) NOT NULL DEFAULT '',
  `cl_symd` VARCHAR(8) NOT NULL DEFAULT '',
  `cl_eymd` VARCHAR(8) NOT NULL DEFAULT '',
  KEY `ix_cl_ym` (`cl_ym`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- record-reading requests/permits; frm열람요청 (frm열람요청.vb), frm열람요청관리 (frm열람요청관리.vb), cls열람 stand-in
CREATE TABLE IF NOT EXISTS `hosp`.`reading` (
  `re_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `re_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `re_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `re_dcdate` VARCHAR(20) NOT NULL DEFAULT '',
  `re_permit` VARCHAR(10) NOT NULL DEFAULT '0',
  `re_permit_edate` VARCHAR(20) NULL DEFAULT NULL,
  `re_permit_id` VARCHAR(50) NOT NULL DEFAULT '',
  `re_permit_indate` VARCHAR(20) NOT NULL DEFAULT '',
  `re_permit_inymd` VARCHAR(8) NOT NULL DEFAULT '',
  `re_permit_sayu` TEXT NOT NULL DEFAULT '',
  `re_request_eymd` VARCHAR(8) NOT NULL DEFAULT '',
  `re_request_id` VARCHAR(50) NOT NULL DEFAULT '',
  `re_request_indate` VARCHAR(20) NOT NULL DEFAULT '',
  `re_request_inymd` VARCHAR(8) NOT NULL DEFAULT '',
  `re_request_sayu` TEXT NOT NULL DEFAULT '',
  `re_request_symd` VARCHAR(8) NOT NULL DEFAULT '',
  PRIMARY KEY (`re_auto`),
  KEY `ix_re_chart` (`re_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- =====================================================================================
-- emr (literal "emr")
-- =====================================================================================

-- EMR form catalogue; frmEMRViewer.FormListSetting/FormListInserts/FormListLoad, modEMRManagement, EMRFormListController (MRFormData stand-in)
CREATE TABLE IF NOT EXISTS `emr`.`mrform` (
  `mrf_code` VARCHAR(50) NOT NULL DEFAULT '',
  `mrf_deficiency` VARCHAR(255) NOT NULL DEFAULT '',
  `mrf_essentiality` VARCHAR(255) NOT NULL DEFAULT '',
  `mrf_etc1` VARCHAR(255) NOT NULL DEFAULT '',
  `mrf_etc2` VARCHAR(255) NOT NULL DEFAULT '',
  `mrf_fidelity` VARCHAR(255) NOT NULL DEFAULT '',
  `mrf_kind` VARCHAR(50) NOT NULL DEFAULT '',
  `mrf_name` VARCHAR(255) NOT NULL DEFAULT '',
  KEY `ix_mrf_code` (`mrf_code`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- per-user EMR forms (only checked with TableExists in frmEMRViewer.FormListInserts)
CREATE TABLE IF NOT EXISTS `emr`.`emrusersform` (
  `euf_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `euf_userid` VARCHAR(50) NOT NULL DEFAULT '',
  `euf_mrfcode` VARCHAR(50) NOT NULL DEFAULT '',
  `euf_etc1` VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (`euf_auto`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- EMR form instances; frmEMRViewer.FormListInserts FormListInsert, clsSprDisp.CheopEMRForm
CREATE TABLE IF NOT EXISTS `emr`.`emrchartforms` (
  `ecf_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `ecf_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `ecf_etc3` VARCHAR(255) NOT NULL DEFAULT '',
  `ecf_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `ecf_mrfcode` VARCHAR(50) NOT NULL DEFAULT '',
  `ecf_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `ecf_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `ecf_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ecf_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`ecf_auto`),
  KEY `ix_ecf_chart` (`ecf_chart`),
  KEY `ix_ecf_ymd` (`ecf_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- Per-form data tables: "emrf" & code (frmEMRViewer.FormListInserts) and "EMRF" & code (clsSprDisp.CheopEMRForm ecfRead) -- lower_case_table_names=0 makes these two
-- different names on Linux. Written once for the example form code 0001 in both spellings; create others LIKE emr.emrf0001.

-- example EMR form data table (emrf<mrf_code>); frmEMRViewer.FormListInserts, clsSprDisp.CheopEMRForm
CREATE TABLE IF NOT EXISTS `emr`.`emrf0001` (
  `emrf_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `emrf_ecfauto` BIGINT NOT NULL DEFAULT 0,
  `emrf_dup` INT NOT NULL DEFAULT 0,
  `emrf_image` LONGBLOB NULL,
  `emrf_file` LONGBLOB NULL,
  PRIMARY KEY (`emrf_auto`),
  KEY `ix_emrf_ecfauto` (`emrf_ecfauto`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

CREATE TABLE IF NOT EXISTS `emr`.`EMRF0001` LIKE `emr`.`emrf0001`;

-- tablet image notes; frmEMRViewer.FormListInserts TabletPatientInsert
CREATE TABLE IF NOT EXISTS `emr`.`tablet_patient` (
  `tp_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `tp_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `tp_kind` VARCHAR(50) NOT NULL DEFAULT '',
  `tp_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  PRIMARY KEY (`tp_auto`),
  KEY `ix_tp_chart` (`tp_chart`),
  KEY `ix_tp_ymd` (`tp_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- tablet images (ti_tpauto = tp_auto); TabletImageData stand-in (frmEMRViewer.FormListInserts, TabletImageDisplay); table name chosen here
CREATE TABLE IF NOT EXISTS `emr`.`tablet_image` (
  `ti_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `ti_tpauto` BIGINT NOT NULL DEFAULT 0,
  `ti_dup` INT NOT NULL DEFAULT 0,
  `ti_image` LONGBLOB NULL,
  `ti_dc` VARCHAR(10) NOT NULL DEFAULT '',
  PRIMARY KEY (`ti_auto`),
  KEY `ix_ti_tpauto` (`ti_tpauto`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- mobile chart images; frmEMRViewer.SettingsAndClose AppImagesInsert, clsSprDisp.RestraintDrgStayOverTransfer appimagesDisplay
CREATE TABLE IF NOT EXISTS `emr`.`appimages` (
  `ai_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `ai_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `ai_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `ai_image` LONGBLOB NULL,
  `ai_imagegubun` VARCHAR(255) NOT NULL DEFAULT '',
  `ai_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `ai_num` VARCHAR(50) NOT NULL DEFAULT '',
  `ai_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `ai_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `ai_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `ai_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`ai_auto`),
  KEY `ix_ai_chart` (`ai_chart`),
  KEY `ix_ai_ymd` (`ai_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- =====================================================================================
-- jinryo1 (WSREC.JinryoDir & saup): monthly tables, created per month with
--   CREATE TABLE IF NOT EXISTS jinryo1.jrYYYYMM LIKE jinryo1.jr202612;  (same for js, jy)
-- =====================================================================================

-- visits per month; frmEMRViewer.EMRListInsert jinryoListInsert, frmEMRViewer.FormListInserts _Wol, clsSprDisp.Progress GetJinR, frm진료환자리스트 (frm진료환자리스트.vb)
CREATE TABLE IF NOT EXISTS `jinryo1`.`jr202612` (
  `jr_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `jr_birthday` VARCHAR(8) NOT NULL DEFAULT '',
  `jr_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `jr_chojae` VARCHAR(255) NOT NULL DEFAULT '',
  `jr_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `jr_docsign` LONGBLOB NULL,
  `jr_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `jr_jungno` VARCHAR(50) NOT NULL DEFAULT '',
  `jr_kwamok` VARCHAR(50) NOT NULL DEFAULT '',
  `jr_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `jr_sex` VARCHAR(10) NOT NULL DEFAULT '',
  `jr_suname` VARCHAR(255) NOT NULL DEFAULT '',
  `jr_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `jr_writedate` VARCHAR(14) NOT NULL DEFAULT '',
  `jr_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `jr_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`jr_auto`),
  KEY `ix_jr_chart` (`jr_chart`),
  KEY `ix_jr_ymd` (`jr_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- diagnoses per month; 초진차트.vb jsRead (초진차트)
CREATE TABLE IF NOT EXISTS `jinryo1`.`js202612` (
  `js_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `js_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `js_dup` INT NOT NULL DEFAULT 0,
  `js_etc1` VARCHAR(255) NOT NULL DEFAULT '',
  `js_etc4` VARCHAR(255) NOT NULL DEFAULT '',
  `js_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `js_kwamok` VARCHAR(50) NOT NULL DEFAULT '',
  `js_part` VARCHAR(255) NOT NULL DEFAULT '',
  `js_sanghae` VARCHAR(255) NOT NULL DEFAULT '',
  `js_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `js_skcode` VARCHAR(255) NOT NULL DEFAULT '',
  `js_specialcode` VARCHAR(255) NOT NULL DEFAULT '',
  `js_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `js_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `js_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`js_auto`),
  KEY `ix_js_chart` (`js_chart`),
  KEY `ix_js_ymd` (`js_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- prescriptions per month; clsSprDisp.Jiwon jiwonMiProcessCheck, modEMRManagement jyNameSeek, clsSprDisp.Jinryo jinryoFormDisplay
-- (the visit's order lines, by visit key and jy_dup; jy_michunggu '1' 미청구, jy_mcodegubun 'M' 묶음, jy_sutakchk '1' 위탁)
CREATE TABLE IF NOT EXISTS `jinryo1`.`jy202612` (
  `jy_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `jy_chamgo` TEXT NOT NULL DEFAULT '',
  `jy_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `jy_chongto` INT NOT NULL DEFAULT 0,
  `jy_dc` VARCHAR(10) NOT NULL DEFAULT '',
  `jy_dup` INT NOT NULL DEFAULT 0,
  `jy_er` VARCHAR(10) NOT NULL DEFAULT '',
  `jy_gschk` VARCHAR(255) NOT NULL DEFAULT '',
  `jy_gu` VARCHAR(10) NOT NULL DEFAULT '',
  `jy_gubun` VARCHAR(10) NOT NULL DEFAULT '',
  `jy_haesu` INT NOT NULL DEFAULT 0,
  `jy_hcode` VARCHAR(10) NOT NULL DEFAULT '',
  `jy_hycode1` VARCHAR(50) NOT NULL DEFAULT '',
  `jy_hycode2` VARCHAR(50) NOT NULL DEFAULT '',
  `jy_hycode3` VARCHAR(50) NOT NULL DEFAULT '',
  `jy_ilto` DOUBLE NOT NULL DEFAULT 0,
  `jy_jinchal` VARCHAR(50) NOT NULL DEFAULT '',
  `jy_mcode` VARCHAR(10) NOT NULL DEFAULT '',
  `jy_mcodegubun` VARCHAR(10) NOT NULL DEFAULT '',
  `jy_michunggu` VARCHAR(10) NOT NULL DEFAULT '',
  `jy_myung` VARCHAR(255) NOT NULL DEFAULT '',
  `jy_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `jy_sutakchk` VARCHAR(10) NOT NULL DEFAULT '',
  `jy_wecode` VARCHAR(10) NOT NULL DEFAULT '',
  `jy_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `jy_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `jy_yongbup` VARCHAR(50) NOT NULL DEFAULT '',
  `jy_yscode` VARCHAR(50) NOT NULL DEFAULT '',
  `jy_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`jy_auto`),
  KEY `ix_jy_chart` (`jy_chart`),
  KEY `ix_jy_ymd` (`jy_ymd`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- =====================================================================================
-- mis1 (WSREC.MisDir & saup (hanbang sites)): monthly tables, created per month with
--   CREATE TABLE IF NOT EXISTS mis1.jrYYYYMM LIKE mis1.jr202612;  (same for js, jy)
-- =====================================================================================

-- visits per month; frmEMRViewer.EMRListInsert jinryoListInsert, frmEMRViewer.FormListInserts _Wol, clsSprDisp.Progress GetJinR, frm진료환자리스트 (frm진료환자리스트.vb)
CREATE TABLE IF NOT EXISTS `mis1`.`jr202612` LIKE `jinryo1`.`jr202612`;

-- diagnoses per month; 초진차트.vb jsRead (초진차트)
CREATE TABLE IF NOT EXISTS `mis1`.`js202612` LIKE `jinryo1`.`js202612`;

-- prescriptions per month; clsSprDisp.Jiwon jiwonMiProcessCheck, modEMRManagement jyNameSeek
CREATE TABLE IF NOT EXISTS `mis1`.`jy202612` LIKE `jinryo1`.`jy202612`;

-- =====================================================================================
-- cs2002 (dialysis, literal "cs2002")
-- =====================================================================================

-- dialysis orders; frmEMRViewer.EMRListInsert ToosukInsert (DpQuery of pelnodexModels.Cs2002.Gd)
CREATE TABLE IF NOT EXISTS `cs2002`.`gd20` LIKE `hosp`.`gd01`;

-- dialysis record read by the ToorecordRepository stand-in (FindByGdAuto); columns beyond tr_gdauto are the stand-in's choice
CREATE TABLE IF NOT EXISTS `cs2002`.`toorecord` (
  `tr_auto` BIGINT NOT NULL AUTO_INCREMENT,
  `tr_gdauto` BIGINT NOT NULL DEFAULT 0,
  `tr_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `tr_ymd` VARCHAR(8) NOT NULL DEFAULT '',
  `tr_data` LONGTEXT NOT NULL DEFAULT '',
  `tr_dc` VARCHAR(10) NOT NULL DEFAULT '',
  PRIMARY KEY (`tr_auto`),
  KEY `ix_tr_gdauto` (`tr_gdauto`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- =====================================================================================
-- claim1 (WSREC.Setup38/Setup39/GdiskDir/DiskDir & saup): claim patient tables named
--   "gi" & Sde & Gubun & Chasu & Ym, e.g. gi1b01201806. Written once as gi1001202612; create others LIKE it.
-- =====================================================================================

-- claim batch patients; frm청구환자리스트 (frm청구환자리스트.vb)
CREATE TABLE IF NOT EXISTS `claim1`.`gi1001202612` (
  `gi_saup` VARCHAR(50) NOT NULL DEFAULT '',
  `gi_weibgu` VARCHAR(10) NOT NULL DEFAULT '',
  `gi_week` VARCHAR(255) NOT NULL DEFAULT '',
  `gi_yuhyung` VARCHAR(50) NOT NULL DEFAULT '',
  `gi_chart` VARCHAR(50) NOT NULL DEFAULT '',
  `gi_dup` INT NOT NULL DEFAULT 0,
  `gi_suname` VARCHAR(255) NOT NULL DEFAULT '',
  `gi_chymd` VARCHAR(8) NOT NULL DEFAULT '',
  `gi_teymd` VARCHAR(8) NOT NULL DEFAULT '',
  `gi_inymd` VARCHAR(8) NOT NULL DEFAULT '',
  KEY `ix_gi_chart` (`gi_chart`)
) ENGINE=InnoDB ROW_FORMAT=DYNAMIC DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- =====================================================================================
-- hosp: tables the company libraries keep (member, rights, logs, baselist, ...), as their stand-ins use them
-- =====================================================================================

USE hosp;

-- users; MemberRepository.GetName, authReadFromID (Name, Part, Bu, ReadingAuth = user_etc7), frm열람요청 (user_etc7 = '9', user_jungji), SignLoad_member (user_sign)
CREATE TABLE IF NOT EXISTS member (
  user_id VARCHAR(50) NOT NULL,
  user_name VARCHAR(255) NOT NULL DEFAULT '',
  user_part VARCHAR(10) NOT NULL DEFAULT '',
  user_bu VARCHAR(10) NOT NULL DEFAULT '',
  user_jinchal VARCHAR(50) NOT NULL DEFAULT '',
  user_etc7 VARCHAR(10) NOT NULL DEFAULT '',
  user_jungji VARCHAR(8) NOT NULL DEFAULT '99991231',
  user_sign LONGBLOB NULL,
  PRIMARY KEY (user_id)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- rights per user and program ("1" = granted); AuthChk ("S" = ua_select, "P" = ua_print), authReadFromID (aSelect, aPrint)
CREATE TABLE IF NOT EXISTS userauth (
  ua_userid VARCHAR(50) NOT NULL,
  ua_program VARCHAR(100) NOT NULL,
  ua_select VARCHAR(1) NOT NULL DEFAULT '0',
  ua_print VARCHAR(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (ua_userid, ua_program)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- LoginLogInsert / LoginLogInsert_Out
CREATE TABLE IF NOT EXISTS loginlog (
  ll_auto INT NOT NULL AUTO_INCREMENT,
  ll_userid VARCHAR(50) NOT NULL DEFAULT '',
  ll_username VARCHAR(255) NOT NULL DEFAULT '',
  ll_program VARCHAR(100) NOT NULL DEFAULT '',
  ll_computer VARCHAR(255) NOT NULL DEFAULT '',
  ll_indate DATETIME NULL,
  ll_outdate DATETIME NULL,
  PRIMARY KEY (ll_auto)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- programLogTableInsert (programLogModel)
CREATE TABLE IF NOT EXISTS programlog (
  pl_auto BIGINT NOT NULL AUTO_INCREMENT,
  pl_gubun VARCHAR(20) NOT NULL DEFAULT '',
  pl_user VARCHAR(50) NOT NULL DEFAULT '',
  pl_name VARCHAR(255) NOT NULL DEFAULT '',
  pl_computer VARCHAR(255) NOT NULL DEFAULT '',
  pl_computerip VARCHAR(50) NOT NULL DEFAULT '',
  pl_program VARCHAR(100) NOT NULL DEFAULT '',
  pl_subprogram VARCHAR(255) NOT NULL DEFAULT '',
  pl_chart VARCHAR(50) NOT NULL DEFAULT '',
  pl_bigo TEXT NOT NULL DEFAULT '',
  pl_reason TEXT NOT NULL DEFAULT '',
  pl_date DATETIME NULL,
  PRIMARY KEY (pl_auto)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- ErrLog / ErrLog2 (falls back to %TEMP%/garviLin-errlog.txt when the insert itself fails)
CREATE TABLE IF NOT EXISTS errlog (
  el_auto BIGINT NOT NULL AUTO_INCREMENT,
  el_program VARCHAR(255) NOT NULL DEFAULT '',
  el_location VARCHAR(255) NOT NULL DEFAULT '',
  el_sql TEXT NOT NULL DEFAULT '',
  el_computer VARCHAR(255) NOT NULL DEFAULT '',
  el_date DATETIME NULL,
  PRIMARY KEY (el_auto)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- settings and code lists (group bl_gubun, name bl_code; setting value in bl_etc1); BaseListDataRead, clsBaseList.Replace,
-- BaseListData.GetModel, cls열람 (reasons, periods), CodeMyungSeek; the project's own SQL (frm기초열람사유, MMSE) too.
-- Groups read into BaseListR: EMR뷰어 (IbDays, WeDays, 기본조회기간_외래, 기본조회기간_입원), EMR인증 (사용), 기간설정 (퇴원후기간_일),
-- 병동 (간호시간순서NDE, 정렬기준시간, Diet종류추가, Dietcc추가), 투석실 (투석오더사용여부), 전송간호기록 (사용),
-- 공통서식사용여부 (bl_code = order, bl_myung = form code, bl_etc1 = '1' used), 초진차트H (bl_code = doctor_heading, e.g. 0001_CC).
-- Flags are '1'/'Y'. 열람 (bl_code 승인기간 ..., bl_etc1 'y,m,d'). Reasons: bl_gubun 열람요청사유/열람거절사유, bl_myung reason, bl_etc1 '1' default.
CREATE TABLE IF NOT EXISTS baselist (
  bl_gubun VARCHAR(50) NOT NULL,
  bl_code VARCHAR(50) NOT NULL,
  bl_myung VARCHAR(255) NOT NULL DEFAULT '',
  bl_etc1 VARCHAR(255) NOT NULL DEFAULT '',
  bl_etc2 VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (bl_gubun, bl_code)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- cls열람.ReadingLogSave ("A" request, "D" delete, "P" permit, "R" refuse)
CREATE TABLE IF NOT EXISTS readinglog (
  rl_auto BIGINT NOT NULL AUTO_INCREMENT,
  rl_gubun VARCHAR(1) NOT NULL DEFAULT '',
  rl_reauto BIGINT NOT NULL DEFAULT 0,
  rl_userid VARCHAR(50) NOT NULL DEFAULT '',
  rl_sayu TEXT NOT NULL DEFAULT '',
  rl_computer VARCHAR(255) NOT NULL DEFAULT '',
  rl_date DATETIME NULL,
  PRIMARY KEY (rl_auto)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- hospital logo per business; SetupData.GetLogoImage
CREATE TABLE IF NOT EXISTS setupimage (
  si_saup VARCHAR(10) NOT NULL,
  si_logo LONGBLOB NULL,
  PRIMARY KEY (si_saup)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- The tables TableCreate makes on demand (the same DDL is in ModCommon.Tables.vb).
CREATE TABLE IF NOT EXISTS emrlist (
  el_auto BIGINT NOT NULL AUTO_INCREMENT, el_index VARCHAR(10) NOT NULL DEFAULT '', el_code VARCHAR(50) NOT NULL DEFAULT '',
  el_chart VARCHAR(50) NOT NULL DEFAULT '', el_ymd VARCHAR(8) NOT NULL DEFAULT '', el_weibgu VARCHAR(10) NOT NULL DEFAULT '',
  el_oauto BIGINT NOT NULL DEFAULT 0, el_seq BIGINT NOT NULL DEFAULT 0, el_dc VARCHAR(10) NOT NULL DEFAULT '',
  PRIMARY KEY (el_auto), KEY ix_el_chart (el_chart, el_ymd)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

CREATE TABLE IF NOT EXISTS emrformlist (
  efl_index VARCHAR(10) NOT NULL DEFAULT '', efl_code VARCHAR(50) NOT NULL DEFAULT '', efl_name VARCHAR(255) NOT NULL DEFAULT '',
  efl_essentiality VARCHAR(1) NOT NULL DEFAULT '0', efl_deficiency VARCHAR(1) NOT NULL DEFAULT '0', efl_fidelity VARCHAR(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (efl_index, efl_code)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

CREATE TABLE IF NOT EXISTS balhanglist (
  bhl_ymd VARCHAR(8) NOT NULL DEFAULT '', bhl_num VARCHAR(20) NOT NULL DEFAULT '', bhl_weibgu VARCHAR(10) NOT NULL DEFAULT '',
  bhl_chart VARCHAR(50) NOT NULL DEFAULT '', bhl_suname VARCHAR(255) NOT NULL DEFAULT '', bhl_birthday VARCHAR(8) NOT NULL DEFAULT '',
  bhl_sex VARCHAR(10) NOT NULL DEFAULT '', bhl_nai VARCHAR(20) NOT NULL DEFAULT '', bhl_yuhyung VARCHAR(10) NOT NULL DEFAULT '',
  bhl_symd VARCHAR(8) NOT NULL DEFAULT '', bhl_eymd VARCHAR(8) NOT NULL DEFAULT '', bhl_cover VARCHAR(10) NOT NULL DEFAULT '',
  bhl_sknotprint VARCHAR(1) NOT NULL DEFAULT '', bhl_jujungnotprint VARCHAR(1) NOT NULL DEFAULT '', bhl_indate VARCHAR(14) NOT NULL DEFAULT '',
  bhl_inuser VARCHAR(50) NOT NULL DEFAULT '', PRIMARY KEY (bhl_num)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

CREATE TABLE IF NOT EXISTS balhanglistDetail (
  bhd_auto BIGINT NOT NULL AUTO_INCREMENT, bhd_num VARCHAR(20) NOT NULL DEFAULT '', bhd_index VARCHAR(10) NOT NULL DEFAULT '',
  bhd_code VARCHAR(50) NOT NULL DEFAULT '', bhd_name VARCHAR(255) NOT NULL DEFAULT '', PRIMARY KEY (bhd_auto), KEY ix_bhd_num (bhd_num)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

CREATE TABLE IF NOT EXISTS patienttriplist (
  ptl_auto BIGINT NOT NULL AUTO_INCREMENT, ptl_date VARCHAR(14) NOT NULL DEFAULT '', ptl_ymd VARCHAR(8) NOT NULL DEFAULT '',
  ptl_chart VARCHAR(50) NOT NULL DEFAULT '', ptl_suname VARCHAR(255) NOT NULL DEFAULT '', ptl_gubun VARCHAR(10) NOT NULL DEFAULT '',
  ptl_gubunname VARCHAR(255) NOT NULL DEFAULT '', ptl_computername VARCHAR(255) NOT NULL DEFAULT '', ptl_inuser VARCHAR(50) NOT NULL DEFAULT '',
  ptl_etc1 VARCHAR(255) NOT NULL DEFAULT '', ptl_etc2 VARCHAR(255) NOT NULL DEFAULT '', ptl_etc3 VARCHAR(255) NOT NULL DEFAULT '',
  ptl_etc4 VARCHAR(255) NOT NULL DEFAULT '', ptl_etc5 VARCHAR(255) NOT NULL DEFAULT '', PRIMARY KEY (ptl_auto), KEY ix_ptl_ymd (ptl_ymd, ptl_chart)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;
