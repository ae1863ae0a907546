-- Main database (WSREC.DBDir): tables the jobs read and that no code creates.
-- Derived from the SQL in src/ (columns the jobs read, write, order by and join on).
-- Plain form: codes and dates are strings (the code compares 'yyyyMMdd' text), counts INT,
-- amounts BIGINT, quantities and prices DOUBLE; every non-key column NULL-able with a default so partial
-- INSERTs work; primary keys only where REPLACE INTO or the code's own auto numbers need them.

USE `cs2002`;

CREATE TABLE IF NOT EXISTS `setup` (
  `su_kwamok` VARCHAR(40) NOT NULL DEFAULT '',
  `su_no` VARCHAR(40) NOT NULL DEFAULT '',
  `su_value` TEXT NULL DEFAULT '',
  `su_image` MEDIUMBLOB NULL,
  PRIMARY KEY (`su_kwamok`, `su_no`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `doctor` (
  `doctor_saup` VARCHAR(80) NULL DEFAULT '',
  `doctor_code` VARCHAR(80) NULL DEFAULT '',
  `doctor_name` VARCHAR(80) NULL DEFAULT '',
  `doctor_jungji` VARCHAR(80) NULL DEFAULT '',
  `doctor_ymd` VARCHAR(80) NULL DEFAULT '',
  `doctor_kwamok` VARCHAR(80) NULL DEFAULT '',
  `doctor_meonheo` VARCHAR(80) NULL DEFAULT '',
  `doctor_etc2` VARCHAR(80) NULL DEFAULT '',
  `doctor_etc9` VARCHAR(80) NULL DEFAULT '',
  `doctor_kind` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `ys` (
  `ys_code` VARCHAR(80) NULL DEFAULT '',
  `ys_hcode` VARCHAR(80) NULL DEFAULT '',
  `ys_danwi` VARCHAR(80) NULL DEFAULT '',
  `ys_gmcode` VARCHAR(80) NULL DEFAULT '',
  `ys_yakgu` VARCHAR(80) NULL DEFAULT '',
  `ys_etc3` VARCHAR(80) NULL DEFAULT '',
  `ys_hmcode` VARCHAR(80) NULL DEFAULT '',
  `ys_etc4` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `hys` (
  `ys_code` VARCHAR(80) NULL DEFAULT '',
  `ys_hcode` VARCHAR(80) NULL DEFAULT '',
  `ys_danwi` VARCHAR(80) NULL DEFAULT '',
  `ys_gmcode` VARCHAR(80) NULL DEFAULT '',
  `ys_yakgu` VARCHAR(80) NULL DEFAULT '',
  `ys_etc3` VARCHAR(80) NULL DEFAULT '',
  `ys_hmcode` VARCHAR(80) NULL DEFAULT '',
  `ys_etc4` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jk` (
  `jk_bodanga` VARCHAR(80) NULL DEFAULT '',
  `jk_code` VARCHAR(80) NULL DEFAULT '',
  `jk_ymd` VARCHAR(80) NULL DEFAULT '',
  `jk_ycode` VARCHAR(80) NULL DEFAULT '',
  `jk_kormyung` VARCHAR(80) NULL DEFAULT '',
  `jk_bogu` VARCHAR(80) NULL DEFAULT '',
  `jk_jbgu` VARCHAR(80) NULL DEFAULT '',
  `jk_bogasan` VARCHAR(80) NULL DEFAULT '',
  `jk_jbdanga` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `hjk` (
  `jk_bodanga` VARCHAR(80) NULL DEFAULT '',
  `jk_code` VARCHAR(80) NULL DEFAULT '',
  `jk_ymd` VARCHAR(80) NULL DEFAULT '',
  `jk_ycode` VARCHAR(80) NULL DEFAULT '',
  `jk_kormyung` VARCHAR(80) NULL DEFAULT '',
  `jk_bogu` VARCHAR(80) NULL DEFAULT '',
  `jk_jbgu` VARCHAR(80) NULL DEFAULT '',
  `jk_bogasan` VARCHAR(80) NULL DEFAULT '',
  `jk_jbdanga` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `yj` (
  `ys_code` VARCHAR(80) NULL DEFAULT '',
  `ys_hcode` VARCHAR(80) NULL DEFAULT '',
  `jk_ycode` VARCHAR(80) NULL DEFAULT '',
  `jk_kormyung` VARCHAR(80) NULL DEFAULT '',
  `ys_danwi` VARCHAR(80) NULL DEFAULT '',
  `jk_bodanga` VARCHAR(80) NULL DEFAULT '',
  `ys_gmcode` VARCHAR(80) NULL DEFAULT '',
  `jk_bogu` VARCHAR(80) NULL DEFAULT '',
  `ys_yakgu` VARCHAR(80) NULL DEFAULT '',
  `ys_etc3` VARCHAR(80) NULL DEFAULT '',
  `ys_hmcode` VARCHAR(80) NULL DEFAULT '',
  `jk_ymd` VARCHAR(80) NULL DEFAULT '',
  `jk_bogasan` VARCHAR(80) NULL DEFAULT '',
  `ys_etc4` VARCHAR(80) NULL DEFAULT '',
  `jk_code` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `hyj` (
  `ys_code` VARCHAR(80) NULL DEFAULT '',
  `ys_hcode` VARCHAR(80) NULL DEFAULT '',
  `jk_ycode` VARCHAR(80) NULL DEFAULT '',
  `jk_kormyung` VARCHAR(80) NULL DEFAULT '',
  `ys_danwi` VARCHAR(80) NULL DEFAULT '',
  `jk_bodanga` VARCHAR(80) NULL DEFAULT '',
  `ys_gmcode` VARCHAR(80) NULL DEFAULT '',
  `jk_bogu` VARCHAR(80) NULL DEFAULT '',
  `ys_yakgu` VARCHAR(80) NULL DEFAULT '',
  `ys_etc3` VARCHAR(80) NULL DEFAULT '',
  `ys_hmcode` VARCHAR(80) NULL DEFAULT '',
  `jk_ymd` VARCHAR(80) NULL DEFAULT '',
  `jk_bogasan` VARCHAR(80) NULL DEFAULT '',
  `ys_etc4` VARCHAR(80) NULL DEFAULT '',
  `jk_code` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `sk` (
  `sk_kormyung` VARCHAR(80) NULL DEFAULT '',
  `sk_code` VARCHAR(80) NULL DEFAULT '',
  `sk_ymd` VARCHAR(80) NULL DEFAULT '',
  `sk_chcode` VARCHAR(80) NULL DEFAULT '',
  `sk_etc1` VARCHAR(80) NULL DEFAULT '',
  `sk_imperfect` VARCHAR(80) NULL DEFAULT '',
  `sk_kwamok` VARCHAR(80) NULL DEFAULT '',
  `sk_engmyung` VARCHAR(80) NULL DEFAULT '',
  `sk_mansung` VARCHAR(80) NULL DEFAULT '',
  `sk_notmain` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `hsk` (
  `sk_kormyung` VARCHAR(80) NULL DEFAULT '',
  `sk_code` VARCHAR(80) NULL DEFAULT '',
  `sk_ymd` VARCHAR(80) NULL DEFAULT '',
  `sk_chcode` VARCHAR(80) NULL DEFAULT '',
  `sk_etc1` VARCHAR(80) NULL DEFAULT '',
  `sk_imperfect` VARCHAR(80) NULL DEFAULT '',
  `sk_kwamok` VARCHAR(80) NULL DEFAULT '',
  `sk_engmyung` VARCHAR(80) NULL DEFAULT '',
  `sk_mansung` VARCHAR(80) NULL DEFAULT '',
  `sk_notmain` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `sknames` (
  `skn_kormyung` VARCHAR(80) NULL DEFAULT '',
  `skn_code` VARCHAR(80) NULL DEFAULT '',
  `skn_ymd` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `br` (
  `br_mcode` VARCHAR(80) NULL DEFAULT '',
  `br_code` VARCHAR(80) NULL DEFAULT '',
  `br_toyak` VARCHAR(80) NULL DEFAULT '',
  `br_username` VARCHAR(80) NULL DEFAULT '',
  `br_myung` VARCHAR(80) NULL DEFAULT '',
  `br_etc1` VARCHAR(80) NULL DEFAULT '',
  `br_etc2` VARCHAR(80) NULL DEFAULT '',
  `br_etc3` VARCHAR(80) NULL DEFAULT '',
  `br_notused` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `so` (
  `so_code` VARCHAR(80) NULL DEFAULT '',
  `so_myung` VARCHAR(80) NULL DEFAULT '',
  `so_gubun` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `kt` (
  `kt_myung` VARCHAR(80) NULL DEFAULT '',
  `kt_code` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `it` (
  `it_suname` VARCHAR(80) NULL DEFAULT '',
  `it_chart` VARCHAR(80) NULL DEFAULT '',
  `it_ibymd` VARCHAR(80) NULL DEFAULT '',
  `it_drgcode` VARCHAR(80) NULL DEFAULT '',
  `it_np` VARCHAR(80) NULL DEFAULT '',
  `it_gongsang` VARCHAR(80) NULL DEFAULT '',
  `it_etc2` VARCHAR(80) NULL DEFAULT '',
  `it_gongje` VARCHAR(80) NULL DEFAULT '',
  `it_jumin` VARCHAR(255) DEFAULT '',
  `it_fymd` VARCHAR(80) NULL DEFAULT '',
  `it_jinchal` VARCHAR(80) NULL DEFAULT '',
  `it_auto` INT NOT NULL AUTO_INCREMENT,
  `it_ibtime` VARCHAR(80) NULL DEFAULT '',
  `it_saup` VARCHAR(80) NULL DEFAULT '',
  `it_chojae` VARCHAR(80) NULL DEFAULT '',
  `it_bscode` VARCHAR(80) NULL DEFAULT '',
  `it_chamoney` VARCHAR(80) NULL DEFAULT '',
  `it_sikdae` VARCHAR(80) NULL DEFAULT '',
  `it_doload` VARCHAR(80) NULL DEFAULT '',
  `it_ibload` VARCHAR(80) NULL DEFAULT '',
  `it_chamgo` TEXT NULL DEFAULT '',
  PRIMARY KEY (`it_auto`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `ich` (
  `ch_logauto` VARCHAR(80) NULL DEFAULT '',
  `ch_date` VARCHAR(80) NULL DEFAULT '',
  `ch_auto` INT NOT NULL AUTO_INCREMENT,
  `ch_itauto` INT NULL DEFAULT 0,
  `ch_chart` VARCHAR(80) NULL DEFAULT '',
  `ch_ibymd` VARCHAR(80) NULL DEFAULT '',
  `ch_saup` VARCHAR(80) NULL DEFAULT '',
  `ch_yuhyung` VARCHAR(80) NULL DEFAULT '',
  `ch_startymd` VARCHAR(80) NULL DEFAULT '',
  `ch_endymd` VARCHAR(80) NULL DEFAULT '',
  `ch_jabo` VARCHAR(80) NULL DEFAULT '',
  `ch_kwamok` VARCHAR(80) NULL DEFAULT '',
  `ch_gubun` VARCHAR(80) NULL DEFAULT '',
  `ch_toyakilsu` INT NULL DEFAULT 0,
  `ch_tetime` VARCHAR(80) NULL DEFAULT '',
  `ch_simchk` VARCHAR(80) NULL DEFAULT '',
  `ch_etc1` VARCHAR(80) NULL DEFAULT '',
  `ch_etc2` VARCHAR(80) NULL DEFAULT '',
  `ch_sang` VARCHAR(80) NULL DEFAULT '',
  `ch_bonkumak` BIGINT NULL DEFAULT 0,
  `ch_etc3` VARCHAR(80) NULL DEFAULT '',
  `ch_etc4` VARCHAR(80) NULL DEFAULT '',
  `ch_etc5` VARCHAR(80) NULL DEFAULT '',
  `ch_etc6` VARCHAR(80) NULL DEFAULT '',
  `ch_etc7` VARCHAR(80) NULL DEFAULT '',
  `ch_etc8` VARCHAR(80) NULL DEFAULT '',
  `ch_etc9` VARCHAR(80) NULL DEFAULT '',
  `ch_etc10` VARCHAR(80) NULL DEFAULT '',
  `ch_dc` VARCHAR(80) NULL DEFAULT '',
  `ch_indate` VARCHAR(80) NULL DEFAULT '',
  `ch_update` VARCHAR(80) NULL DEFAULT '',
  `ch_dcdate` VARCHAR(80) NULL DEFAULT '',
  `ch_inuser` VARCHAR(80) NULL DEFAULT '',
  `ch_upuser` VARCHAR(80) NULL DEFAULT '',
  `ch_dcuser` VARCHAR(80) NULL DEFAULT '',
  `ch_insign` VARCHAR(80) NULL DEFAULT '',
  `ch_upsign` VARCHAR(80) NULL DEFAULT '',
  `ch_dcsign` VARCHAR(80) NULL DEFAULT '',
  `ch_incert` VARCHAR(80) NULL DEFAULT '',
  `ch_upcert` VARCHAR(80) NULL DEFAULT '',
  `ch_dccert` VARCHAR(80) NULL DEFAULT '',
  `ch_etc11` VARCHAR(80) NULL DEFAULT '',
  `ch_etc12` VARCHAR(80) NULL DEFAULT '',
  `ch_etc13` VARCHAR(80) NULL DEFAULT '',
  `ch_etc14` VARCHAR(80) NULL DEFAULT '',
  `ch_etc15` VARCHAR(80) NULL DEFAULT '',
  PRIMARY KEY (`ch_auto`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `ichlog` (
  `ch_logauto` INT NOT NULL AUTO_INCREMENT,
  `ch_date` VARCHAR(80) NULL DEFAULT '',
  `ch_auto` INT NULL DEFAULT 0,
  `ch_itauto` INT NULL DEFAULT 0,
  `ch_chart` VARCHAR(80) NULL DEFAULT '',
  `ch_ibymd` VARCHAR(80) NULL DEFAULT '',
  `ch_saup` VARCHAR(80) NULL DEFAULT '',
  `ch_yuhyung` VARCHAR(80) NULL DEFAULT '',
  `ch_startymd` VARCHAR(80) NULL DEFAULT '',
  `ch_endymd` VARCHAR(80) NULL DEFAULT '',
  `ch_jabo` VARCHAR(80) NULL DEFAULT '',
  `ch_kwamok` VARCHAR(80) NULL DEFAULT '',
  `ch_gubun` VARCHAR(80) NULL DEFAULT '',
  `ch_toyakilsu` INT NULL DEFAULT 0,
  `ch_tetime` VARCHAR(80) NULL DEFAULT '',
  `ch_simchk` VARCHAR(80) NULL DEFAULT '',
  `ch_etc1` VARCHAR(80) NULL DEFAULT '',
  `ch_etc2` VARCHAR(80) NULL DEFAULT '',
  `ch_sang` VARCHAR(80) NULL DEFAULT '',
  `ch_bonkumak` BIGINT NULL DEFAULT 0,
  `ch_etc3` VARCHAR(80) NULL DEFAULT '',
  `ch_etc4` VARCHAR(80) NULL DEFAULT '',
  `ch_etc5` VARCHAR(80) NULL DEFAULT '',
  `ch_etc6` VARCHAR(80) NULL DEFAULT '',
  `ch_etc7` VARCHAR(80) NULL DEFAULT '',
  `ch_etc8` VARCHAR(80) NULL DEFAULT '',
  `ch_etc9` VARCHAR(80) NULL DEFAULT '',
  `ch_etc10` VARCHAR(80) NULL DEFAULT '',
  `ch_dc` VARCHAR(80) NULL DEFAULT '',
  `ch_indate` VARCHAR(80) NULL DEFAULT '',
  `ch_update` VARCHAR(80) NULL DEFAULT '',
  `ch_dcdate` VARCHAR(80) NULL DEFAULT '',
  `ch_inuser` VARCHAR(80) NULL DEFAULT '',
  `ch_upuser` VARCHAR(80) NULL DEFAULT '',
  `ch_dcuser` VARCHAR(80) NULL DEFAULT '',
  `ch_insign` VARCHAR(80) NULL DEFAULT '',
  `ch_upsign` VARCHAR(80) NULL DEFAULT '',
  `ch_dcsign` VARCHAR(80) NULL DEFAULT '',
  `ch_incert` VARCHAR(80) NULL DEFAULT '',
  `ch_upcert` VARCHAR(80) NULL DEFAULT '',
  `ch_dccert` VARCHAR(80) NULL DEFAULT '',
  `ch_etc11` VARCHAR(80) NULL DEFAULT '',
  `ch_etc12` VARCHAR(80) NULL DEFAULT '',
  `ch_etc13` VARCHAR(80) NULL DEFAULT '',
  `ch_etc14` VARCHAR(80) NULL DEFAULT '',
  `ch_etc15` VARCHAR(80) NULL DEFAULT '',
  PRIMARY KEY (`ch_logauto`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `bh` (
  `bh_saupkiho` VARCHAR(80) NULL DEFAULT '',
  `bh_chart` VARCHAR(80) NULL DEFAULT '',
  `bh_yuhyung` VARCHAR(80) NULL DEFAULT '',
  `bh_chymd` VARCHAR(80) NULL DEFAULT '',
  `bh_upchemyung` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jh` (
  `jh_saupmyung` VARCHAR(80) NULL DEFAULT '',
  `jh_saupkiho` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `wj` (
  `wj_chart` VARCHAR(80) NULL DEFAULT '',
  `wj_csuname` VARCHAR(80) NULL DEFAULT '',
  `wj_etc3` VARCHAR(80) NULL DEFAULT '',
  `wj_etc6` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `gh` (
  `gh_saup` VARCHAR(40) NOT NULL DEFAULT '',
  `gh_ymd` VARCHAR(40) NOT NULL DEFAULT '',
  `gh_doctor` VARCHAR(40) NOT NULL DEFAULT '',
  `gh_movesu` VARCHAR(80) NULL DEFAULT '',
  `gh_jinsu` VARCHAR(80) NULL DEFAULT '',
  `gh_username` VARCHAR(80) NULL DEFAULT '',
  PRIMARY KEY (`gh_saup`, `gh_ymd`, `gh_doctor`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `bsh` (
  `bsh_jinchal` VARCHAR(80) NULL DEFAULT '',
  `bsh_chart` VARCHAR(80) NULL DEFAULT '',
  `bsh_ibymd` VARCHAR(80) NULL DEFAULT '',
  `bsh_ymd` VARCHAR(80) NULL DEFAULT '',
  `bsh_dc` VARCHAR(80) NULL DEFAULT '',
  `bsh_itauto` INT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `labbase` (
  `lb_code` VARCHAR(80) NULL DEFAULT '',
  `lb_myung` VARCHAR(80) NULL DEFAULT '',
  `lb_index` VARCHAR(80) NULL DEFAULT '',
  `lb_myund` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `kgs` (
  `gs_dup` INT NULL DEFAULT 0,
  `gs_code` VARCHAR(80) NULL DEFAULT '',
  `gs_subcode` VARCHAR(80) NULL DEFAULT '',
  `gs_submyung` VARCHAR(80) NULL DEFAULT '',
  `gs_labs` VARCHAR(80) NULL DEFAULT '',
  `gs_malehigh` VARCHAR(80) NULL DEFAULT '',
  `gs_malelow` VARCHAR(80) NULL DEFAULT '',
  `gs_femalehigh` VARCHAR(80) NULL DEFAULT '',
  `gs_femalelow` VARCHAR(80) NULL DEFAULT '',
  `gs_childhigh` VARCHAR(80) NULL DEFAULT '',
  `gs_childlow` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `suga` (
  `su_kormyung` VARCHAR(80) NULL DEFAULT '',
  `su_code` VARCHAR(80) NULL DEFAULT '',
  `su_ymd` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `yakga` (
  `ya_sungbun` VARCHAR(80) NULL DEFAULT '',
  `ya_ymd` VARCHAR(80) NULL DEFAULT '',
  `ya_code` VARCHAR(80) NULL DEFAULT '',
  `ya_myung` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jaeryo` (
  `ij_size` VARCHAR(80) NULL DEFAULT '',
  `ij_code` VARCHAR(80) NULL DEFAULT '',
  `ij_myung` VARCHAR(80) NULL DEFAULT '',
  `ij_ymd` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `programlicense` (
  `pl_yh` VARCHAR(40) NOT NULL DEFAULT '',
  `pl_local` VARCHAR(40) NOT NULL DEFAULT '',
  `pl_gubun` VARCHAR(40) NOT NULL DEFAULT '',
  `pl_version` VARCHAR(40) NOT NULL DEFAULT '',
  `pl_license` TEXT NULL DEFAULT '',
  `pl_etc1` VARCHAR(80) NULL DEFAULT '',
  `pl_etc2` VARCHAR(80) NULL DEFAULT '',
  `pl_etc3` VARCHAR(80) NULL DEFAULT '',
  PRIMARY KEY (`pl_yh`, `pl_local`, `pl_gubun`, `pl_version`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `ysrep` (
  `yr_rcode` VARCHAR(80) NULL DEFAULT '',
  `yr_code` VARCHAR(80) NULL DEFAULT '',
  `yr_ymd` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `gd03` (
  `gd_chart` VARCHAR(80) NULL DEFAULT '',
  `gd_gubun` VARCHAR(80) NULL DEFAULT '',
  `gd_ymd` VARCHAR(80) NULL DEFAULT '',
  `gd_dc` VARCHAR(80) NULL DEFAULT '',
  `gd_weibgu` VARCHAR(80) NULL DEFAULT '',
  `gd_code` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `gd04` (
  `gd_chart` VARCHAR(80) NULL DEFAULT '',
  `gd_gubun` VARCHAR(80) NULL DEFAULT '',
  `gd_ymd` VARCHAR(80) NULL DEFAULT '',
  `gd_dc` VARCHAR(80) NULL DEFAULT '',
  `gd_weibgu` VARCHAR(80) NULL DEFAULT '',
  `gd_code` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `gd05` (
  `gd_chart` VARCHAR(80) NULL DEFAULT '',
  `gd_gubun` VARCHAR(80) NULL DEFAULT '',
  `gd_ymd` VARCHAR(80) NULL DEFAULT '',
  `gd_dc` VARCHAR(80) NULL DEFAULT '',
  `gd_weibgu` VARCHAR(80) NULL DEFAULT '',
  `gd_code` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `gd09` (
  `gd_chart` VARCHAR(80) NULL DEFAULT '',
  `gd_gubun` VARCHAR(80) NULL DEFAULT '',
  `gd_ymd` VARCHAR(80) NULL DEFAULT '',
  `gd_dc` VARCHAR(80) NULL DEFAULT '',
  `gd_weibgu` VARCHAR(80) NULL DEFAULT '',
  `gd_code` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `breport` (
  `bre_saup` VARCHAR(80) NULL DEFAULT '',
  `bre_chart` VARCHAR(80) NULL DEFAULT '',
  `bre_ymd` VARCHAR(80) NULL DEFAULT '',
  `bre_dc` VARCHAR(80) NULL DEFAULT '',
  `bre_num` VARCHAR(80) NULL DEFAULT '',
  `bre_weibgu` VARCHAR(80) NULL DEFAULT '',
  `bre_yuhyung` VARCHAR(80) NULL DEFAULT '',
  `bre_jinchal` VARCHAR(80) NULL DEFAULT '',
  `bre_dup` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `md` (
  `md_chart` VARCHAR(80) NULL DEFAULT '',
  `md_ymd` VARCHAR(80) NULL DEFAULT '',
  `md_jyauto` INT NULL DEFAULT 0,
  `md_dc` VARCHAR(80) NULL DEFAULT '',
  `md_dup` VARCHAR(80) NULL DEFAULT '',
  `md_chk1` VARCHAR(80) NULL DEFAULT '',
  `md_chk2` VARCHAR(80) NULL DEFAULT '',
  `md_chk3` VARCHAR(80) NULL DEFAULT '',
  `md_chk4` VARCHAR(80) NULL DEFAULT '',
  `md_chk5` VARCHAR(80) NULL DEFAULT '',
  `md_chk6` VARCHAR(80) NULL DEFAULT '',
  `md_user1` VARCHAR(80) NULL DEFAULT '',
  `md_user2` VARCHAR(80) NULL DEFAULT '',
  `md_user3` VARCHAR(80) NULL DEFAULT '',
  `md_user4` VARCHAR(80) NULL DEFAULT '',
  `md_user5` VARCHAR(80) NULL DEFAULT '',
  `md_user6` VARCHAR(80) NULL DEFAULT '',
  `md_time1` VARCHAR(80) NULL DEFAULT '',
  `md_time2` VARCHAR(80) NULL DEFAULT '',
  `md_time3` VARCHAR(80) NULL DEFAULT '',
  `md_time4` VARCHAR(80) NULL DEFAULT '',
  `md_time5` VARCHAR(80) NULL DEFAULT '',
  `md_time6` VARCHAR(80) NULL DEFAULT '',
  `md_username` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `mc` (
  `mc_etc1` VARCHAR(80) NULL DEFAULT '',
  `mc_etc2` VARCHAR(80) NULL DEFAULT '',
  `mc_code` VARCHAR(80) NULL DEFAULT '',
  `mc_jungji` VARCHAR(80) NULL DEFAULT '',
  `mc_hmcode` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `ntp` (
  `ntp_auto` INT NOT NULL AUTO_INCREMENT,
  `ntp_ymd` VARCHAR(80) NULL DEFAULT '',
  `ntp_shift` VARCHAR(80) NULL DEFAULT '',
  `ntp_nurse` VARCHAR(80) NULL DEFAULT '',
  `ntp_chart` VARCHAR(80) NULL DEFAULT '',
  PRIMARY KEY (`ntp_auto`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `ntpcode` (
  `ntpc_section` VARCHAR(80) NULL DEFAULT '',
  `ntpc_sectionname` VARCHAR(80) NULL DEFAULT '',
  `ntpc_dup` VARCHAR(80) NULL DEFAULT '',
  `ntpc_code` VARCHAR(80) NULL DEFAULT '',
  `ntpc_myung` VARCHAR(80) NULL DEFAULT '',
  `ntpc_count` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `ntps` (
  `ntps_dup` VARCHAR(80) NULL DEFAULT '',
  `ntps_check` VARCHAR(80) NULL DEFAULT '',
  `ntps_time` VARCHAR(80) NULL DEFAULT '',
  `ntps_ntpauto` INT NULL DEFAULT 0,
  `ntps_shift` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `gumhis` (
  `gum_auto` INT NOT NULL AUTO_INCREMENT,
  `gum_week` VARCHAR(80) NULL DEFAULT '',
  `gum_ym` VARCHAR(80) NULL DEFAULT '',
  `gum_sde` VARCHAR(80) NULL DEFAULT '',
  `gum_weibgu` VARCHAR(80) NULL DEFAULT '',
  `gum_gubun` VARCHAR(80) NULL DEFAULT '',
  `gum_chasu` VARCHAR(80) NULL DEFAULT '',
  `gum_chunggu` VARCHAR(80) NULL DEFAULT '',
  `gum_saup` VARCHAR(80) NULL DEFAULT '',
  `gum_yuhyung` VARCHAR(80) NULL DEFAULT '',
  `gum_symd` VARCHAR(80) NULL DEFAULT '',
  `gum_eymd` VARCHAR(80) NULL DEFAULT '',
  `gum_schart` VARCHAR(80) NULL DEFAULT '',
  `gum_echart` VARCHAR(80) NULL DEFAULT '',
  `gum_cnt` INT NULL DEFAULT 0,
  `gum_ccnt` INT NULL DEFAULT 0,
  `gum_rcnt` INT NULL DEFAULT 0,
  `gum_ecnt` INT NULL DEFAULT 0,
  `gum_juminchk` VARCHAR(80) NULL DEFAULT '',
  `gum_simchk` VARCHAR(80) NULL DEFAULT '',
  `gum_delchk` VARCHAR(80) NULL DEFAULT '',
  `gum_skchk` VARCHAR(80) NULL DEFAULT '',
  `gum_ymd` VARCHAR(80) NULL DEFAULT '',
  `gum_etc1` VARCHAR(80) NULL DEFAULT '',
  `gum_etc2` VARCHAR(80) NULL DEFAULT '',
  `gum_etc3` VARCHAR(80) NULL DEFAULT '',
  `gum_sdate` VARCHAR(80) NULL DEFAULT '',
  `gum_edate` VARCHAR(80) NULL DEFAULT '',
  `gum_username` VARCHAR(80) NULL DEFAULT '',
  `gum_etc4` VARCHAR(80) NULL DEFAULT '',
  `gum_etc5` VARCHAR(80) NULL DEFAULT '',
  PRIMARY KEY (`gum_auto`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `hgumhis` (
  `gum_auto` INT NOT NULL AUTO_INCREMENT,
  `gum_week` VARCHAR(80) NULL DEFAULT '',
  `gum_ym` VARCHAR(80) NULL DEFAULT '',
  `gum_sde` VARCHAR(80) NULL DEFAULT '',
  `gum_weibgu` VARCHAR(80) NULL DEFAULT '',
  `gum_gubun` VARCHAR(80) NULL DEFAULT '',
  `gum_chasu` VARCHAR(80) NULL DEFAULT '',
  `gum_chunggu` VARCHAR(80) NULL DEFAULT '',
  `gum_saup` VARCHAR(80) NULL DEFAULT '',
  `gum_yuhyung` VARCHAR(80) NULL DEFAULT '',
  `gum_symd` VARCHAR(80) NULL DEFAULT '',
  `gum_eymd` VARCHAR(80) NULL DEFAULT '',
  `gum_schart` VARCHAR(80) NULL DEFAULT '',
  `gum_echart` VARCHAR(80) NULL DEFAULT '',
  `gum_cnt` INT NULL DEFAULT 0,
  `gum_ccnt` INT NULL DEFAULT 0,
  `gum_rcnt` INT NULL DEFAULT 0,
  `gum_ecnt` INT NULL DEFAULT 0,
  `gum_juminchk` VARCHAR(80) NULL DEFAULT '',
  `gum_simchk` VARCHAR(80) NULL DEFAULT '',
  `gum_delchk` VARCHAR(80) NULL DEFAULT '',
  `gum_skchk` VARCHAR(80) NULL DEFAULT '',
  `gum_ymd` VARCHAR(80) NULL DEFAULT '',
  `gum_etc1` VARCHAR(80) NULL DEFAULT '',
  `gum_etc2` VARCHAR(80) NULL DEFAULT '',
  `gum_etc3` VARCHAR(80) NULL DEFAULT '',
  `gum_sdate` VARCHAR(80) NULL DEFAULT '',
  `gum_edate` VARCHAR(80) NULL DEFAULT '',
  `gum_username` VARCHAR(80) NULL DEFAULT '',
  `gum_etc4` VARCHAR(80) NULL DEFAULT '',
  `gum_etc5` VARCHAR(80) NULL DEFAULT '',
  PRIMARY KEY (`gum_auto`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `dd` (
  `dd_saup` VARCHAR(40) NOT NULL DEFAULT '',
  `dd_weibgu` VARCHAR(40) NOT NULL DEFAULT '',
  `dd_chart` VARCHAR(40) NOT NULL DEFAULT '',
  `dd_yuhyung` VARCHAR(40) NOT NULL DEFAULT '',
  `dd_jinchal` VARCHAR(80) NULL DEFAULT '',
  `dd_ymd` VARCHAR(40) NOT NULL DEFAULT '',
  `dd_dup` VARCHAR(40) NOT NULL DEFAULT '',
  `dd_chojae` VARCHAR(80) NULL DEFAULT '',
  `dd_gubun` VARCHAR(80) NULL DEFAULT '',
  `dd_code` VARCHAR(80) NULL DEFAULT '',
  `dd_myung` VARCHAR(80) NULL DEFAULT '',
  `dd_ilto` VARCHAR(80) NULL DEFAULT '',
  `dd_haesu` VARCHAR(80) NULL DEFAULT '',
  `dd_chongto` VARCHAR(80) NULL DEFAULT '',
  `dd_yongbup` VARCHAR(80) NULL DEFAULT '',
  `dd_gupyeo` VARCHAR(80) NULL DEFAULT '',
  `dd_yewe` VARCHAR(80) NULL DEFAULT '',
  `dd_gyobu` VARCHAR(80) NULL DEFAULT '',
  `dd_username` VARCHAR(80) NULL DEFAULT '',
  `dd_chamgo` TEXT NULL DEFAULT '',
  `dd_hcode` VARCHAR(80) NULL DEFAULT '',
  `dd_mcode` VARCHAR(80) NULL DEFAULT '',
  `dd_seq` INT NULL DEFAULT 0,
  `dd_mcseq` INT NULL DEFAULT 0,
  `dd_etc1` VARCHAR(80) NULL DEFAULT '',
  `dd_etc2` VARCHAR(80) NULL DEFAULT '',
  `dd_etc3` VARCHAR(80) NULL DEFAULT '',
  `dd_etc4` VARCHAR(80) NULL DEFAULT '',
  `dd_etc5` VARCHAR(80) NULL DEFAULT '',
  PRIMARY KEY (`dd_saup`, `dd_weibgu`, `dd_chart`, `dd_yuhyung`, `dd_ymd`, `dd_dup`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `hdd` (
  `dd_saup` VARCHAR(40) NOT NULL DEFAULT '',
  `dd_weibgu` VARCHAR(40) NOT NULL DEFAULT '',
  `dd_chart` VARCHAR(40) NOT NULL DEFAULT '',
  `dd_yuhyung` VARCHAR(40) NOT NULL DEFAULT '',
  `dd_jinchal` VARCHAR(80) NULL DEFAULT '',
  `dd_ymd` VARCHAR(40) NOT NULL DEFAULT '',
  `dd_dup` VARCHAR(40) NOT NULL DEFAULT '',
  `dd_chojae` VARCHAR(80) NULL DEFAULT '',
  `dd_gubun` VARCHAR(80) NULL DEFAULT '',
  `dd_code` VARCHAR(80) NULL DEFAULT '',
  `dd_myung` VARCHAR(80) NULL DEFAULT '',
  `dd_ilto` VARCHAR(80) NULL DEFAULT '',
  `dd_haesu` VARCHAR(80) NULL DEFAULT '',
  `dd_chongto` VARCHAR(80) NULL DEFAULT '',
  `dd_yongbup` VARCHAR(80) NULL DEFAULT '',
  `dd_gupyeo` VARCHAR(80) NULL DEFAULT '',
  `dd_yewe` VARCHAR(80) NULL DEFAULT '',
  `dd_gyobu` VARCHAR(80) NULL DEFAULT '',
  `dd_username` VARCHAR(80) NULL DEFAULT '',
  `dd_chamgo` TEXT NULL DEFAULT '',
  `dd_hcode` VARCHAR(80) NULL DEFAULT '',
  `dd_mcode` VARCHAR(80) NULL DEFAULT '',
  `dd_seq` INT NULL DEFAULT 0,
  `dd_mcseq` INT NULL DEFAULT 0,
  `dd_etc1` VARCHAR(80) NULL DEFAULT '',
  `dd_etc2` VARCHAR(80) NULL DEFAULT '',
  `dd_etc3` VARCHAR(80) NULL DEFAULT '',
  `dd_etc4` VARCHAR(80) NULL DEFAULT '',
  `dd_etc5` VARCHAR(80) NULL DEFAULT '',
  PRIMARY KEY (`dd_saup`, `dd_weibgu`, `dd_chart`, `dd_yuhyung`, `dd_ymd`, `dd_dup`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `bc` (
  `bc_auto` INT NOT NULL AUTO_INCREMENT,
  `bc_ymd` VARCHAR(80) NULL DEFAULT '',
  `bc_saup` VARCHAR(80) NULL DEFAULT '',
  `bc_weibgu` VARCHAR(80) NULL DEFAULT '',
  `bc_yuhyung` VARCHAR(80) NULL DEFAULT '',
  `bc_startymd` VARCHAR(80) NULL DEFAULT '',
  `bc_endymd` VARCHAR(80) NULL DEFAULT '',
  `bc_startchart` VARCHAR(80) NULL DEFAULT '',
  `bc_endchart` VARCHAR(80) NULL DEFAULT '',
  `bc_jikjang` DOUBLE NULL DEFAULT 0,
  `bc_gukmin` DOUBLE NULL DEFAULT 0,
  `bc_boho` DOUBLE NULL DEFAULT 0,
  `bc_ilban` DOUBLE NULL DEFAULT 0,
  `bc_jabo` DOUBLE NULL DEFAULT 0,
  `bc_sanjae` DOUBLE NULL DEFAULT 0,
  `bc_100` DOUBLE NULL DEFAULT 0,
  `bc_chongsu` INT NULL DEFAULT 0,
  `bc_chamgo` TEXT NULL DEFAULT '',
  `bc_username` VARCHAR(80) NULL DEFAULT '',
  `bc_indate` VARCHAR(80) NULL DEFAULT '',
  `bc_notmove` VARCHAR(80) NULL DEFAULT '',
  PRIMARY KEY (`bc_auto`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `bo` (
  `bo_myung` VARCHAR(80) NULL DEFAULT '',
  `bo_kiho` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `cs` (
  `cs_etc1` VARCHAR(80) NULL DEFAULT '',
  `cs_gubun` VARCHAR(80) NULL DEFAULT '',
  `cs_code` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `gm` (
  `gm_myung` VARCHAR(80) NULL DEFAULT '',
  `gm_code` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `dp` (
  `dp_gubun` VARCHAR(80) NULL DEFAULT '',
  `dp_code` VARCHAR(80) NULL DEFAULT '',
  `dp_yoyangkiho` VARCHAR(80) NULL DEFAULT '',
  `dp_myung` VARCHAR(80) NULL DEFAULT '',
  `dp_chamgo` TEXT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `sdr` (
  `sdr_myung` VARCHAR(80) NULL DEFAULT '',
  `sdr_ycode` VARCHAR(80) NULL DEFAULT '',
  `sdr_ymd` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `employee` (
  `emp_code` VARCHAR(80) NULL DEFAULT '',
  `emp_meonheo` VARCHAR(80) NULL DEFAULT '',
  `emp_name` VARCHAR(80) NULL DEFAULT '',
  `emp_bcode` VARCHAR(80) NULL DEFAULT '',
  `emp_ymd` VARCHAR(80) NULL DEFAULT '',
  `emp_eymd` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `durreason` (
  `durr_saup` VARCHAR(80) NULL DEFAULT '',
  `durr_weibgu` VARCHAR(80) NULL DEFAULT '',
  `durr_chart` VARCHAR(80) NULL DEFAULT '',
  `durr_yuhyung` VARCHAR(80) NULL DEFAULT '',
  `durr_jinchal` VARCHAR(80) NULL DEFAULT '',
  `durr_ymd` VARCHAR(80) NULL DEFAULT '',
  `durr_ycode` VARCHAR(80) NULL DEFAULT '',
  `durr_dycode` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `durreasonlist` (
  `drl_saup` VARCHAR(80) NULL DEFAULT '',
  `drl_weibgu` VARCHAR(80) NULL DEFAULT '',
  `drl_chart` VARCHAR(80) NULL DEFAULT '',
  `drl_yuhyung` VARCHAR(80) NULL DEFAULT '',
  `drl_jinchal` VARCHAR(80) NULL DEFAULT '',
  `drl_ymd` VARCHAR(80) NULL DEFAULT '',
  `drl_yscode` VARCHAR(80) NULL DEFAULT '',
  `drl_cspcode` VARCHAR(80) NULL DEFAULT '',
  `drl_dc` VARCHAR(80) NULL DEFAULT '',
  `drl_creason` TEXT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `nmsgdis` (
  `ndis_number` VARCHAR(80) NULL DEFAULT '',
  `ndis_index` VARCHAR(80) NULL DEFAULT '',
  `ndis_jumin` VARCHAR(255) DEFAULT '',
  `ndis_suname` VARCHAR(80) NULL DEFAULT '',
  `ndis_symd` VARCHAR(80) NULL DEFAULT '',
  `ndis_eymd` VARCHAR(80) NULL DEFAULT '',
  `ndis_gongsang` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `pnelist` (
  `pne_chart` VARCHAR(80) NULL DEFAULT '',
  `pne_yuhyung` VARCHAR(80) NULL DEFAULT '',
  `pne_ibymd` VARCHAR(80) NULL DEFAULT '',
  `pne_startymd` VARCHAR(80) NULL DEFAULT '',
  `pne_dc` VARCHAR(80) NULL DEFAULT '',
  `pne_ymd` VARCHAR(80) NULL DEFAULT '',
  `pne_q1` VARCHAR(80) NULL DEFAULT '',
  `pne_q2` VARCHAR(80) NULL DEFAULT '',
  `pne_q3` VARCHAR(80) NULL DEFAULT '',
  `pne_q4` VARCHAR(80) NULL DEFAULT '',
  `pne_q5` VARCHAR(80) NULL DEFAULT '',
  `pne_q6` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `seplist` (
  `sep_chart` VARCHAR(80) NULL DEFAULT '',
  `sep_yuhyung` VARCHAR(80) NULL DEFAULT '',
  `sep_ibymd` VARCHAR(80) NULL DEFAULT '',
  `sep_startymd` VARCHAR(80) NULL DEFAULT '',
  `sep_dc` VARCHAR(80) NULL DEFAULT '',
  `sep_ymd` VARCHAR(80) NULL DEFAULT '',
  `sep_q1` VARCHAR(80) NULL DEFAULT '',
  `sep_q21` VARCHAR(80) NULL DEFAULT '',
  `sep_q22` VARCHAR(80) NULL DEFAULT '',
  `sep_q23` VARCHAR(80) NULL DEFAULT '',
  `sep_q24` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `sjreqlist` (
  `srl_api` VARCHAR(80) NULL DEFAULT '',
  `srl_acnumber` VARCHAR(80) NULL DEFAULT '',
  `srl_acuser` VARCHAR(80) NULL DEFAULT '',
  `srl_acddate` VARCHAR(80) NULL DEFAULT '',
  `srl_saup` VARCHAR(80) NULL DEFAULT '',
  `srl_gubun` VARCHAR(80) NULL DEFAULT '',
  `srl_sndnumber` VARCHAR(80) NULL DEFAULT '',
  `srl_dc` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `vcodeinsk` (
  `vis_vcode` VARCHAR(80) NULL DEFAULT '',
  `vis_vmyung` VARCHAR(80) NULL DEFAULT '',
  `vis_skcode` VARCHAR(80) NULL DEFAULT '',
  `vis_gubun` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `chunalist` (
  `cl_saup` VARCHAR(80) NULL DEFAULT '',
  `cl_weibgu` VARCHAR(80) NULL DEFAULT '',
  `cl_chart` VARCHAR(80) NULL DEFAULT '',
  `cl_yuhyung` VARCHAR(80) NULL DEFAULT '',
  `cl_ymd` VARCHAR(80) NULL DEFAULT '',
  `cl_yscode` VARCHAR(80) NULL DEFAULT '',
  `cl_status` VARCHAR(80) NULL DEFAULT '',
  `cl_dc` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `hhy` (
  `hy_myung` VARCHAR(80) NULL DEFAULT '',
  `hy_code` VARCHAR(80) NULL DEFAULT '',
  `hy_index` VARCHAR(80) NULL DEFAULT '',
  `hy_seq` VARCHAR(80) NULL DEFAULT '',
  `hy_skcode` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `hysk` (
  `hy_index` VARCHAR(80) NULL DEFAULT '',
  `hy_code` VARCHAR(80) NULL DEFAULT '',
  `hy_seq` VARCHAR(80) NULL DEFAULT '',
  `hy_skcode` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `i010` (
  `i010_gubun` VARCHAR(80) NULL DEFAULT '',
  `i010_chungguno` VARCHAR(80) NULL DEFAULT '',
  `i010_jupsugubun` VARCHAR(80) NULL DEFAULT '',
  `i010_seosikno` VARCHAR(80) NULL DEFAULT '',
  `i010_yoyangkiho` VARCHAR(80) NULL DEFAULT '',
  `i010_tongjiymd` VARCHAR(80) NULL DEFAULT '',
  `i010_jupsuno` VARCHAR(80) NULL DEFAULT '',
  `i010_gensu` INT NULL DEFAULT 0,
  `i010_chung` BIGINT NULL DEFAULT 0,
  `i010_sayu` TEXT NULL DEFAULT '',
  `i010_chamgo` TEXT NULL DEFAULT '',
  `i010_version` VARCHAR(80) NULL DEFAULT '',
  `i010_chunggu` VARCHAR(80) NULL DEFAULT '',
  `i010_jupymd` VARCHAR(80) NULL DEFAULT '',
  `i010_ym` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `i0201` (
  `i0201_version` VARCHAR(80) NULL DEFAULT '',
  `i0201_jupsuno` VARCHAR(80) NULL DEFAULT '',
  `i0201_schasu` VARCHAR(80) NULL DEFAULT '',
  `i0201_seosikno` VARCHAR(80) NULL DEFAULT '',
  `i0201_yoyangkiho` VARCHAR(80) NULL DEFAULT '',
  `i0201_daepyo` VARCHAR(80) NULL DEFAULT '',
  `i0201_sjgubun` VARCHAR(80) NULL DEFAULT '',
  `i0201_sendno` VARCHAR(80) NULL DEFAULT '',
  `i0201_chungguno` VARCHAR(80) NULL DEFAULT '',
  `i0201_jupymd` VARCHAR(80) NULL DEFAULT '',
  `i0201_tongjiymd` VARCHAR(80) NULL DEFAULT '',
  `i0201_payymd` VARCHAR(80) NULL DEFAULT '',
  `i0201_sotax` BIGINT NULL DEFAULT 0,
  `i0201_jumintax` BIGINT NULL DEFAULT 0,
  `i0201_gongjetax` BIGINT NULL DEFAULT 0,
  `i0201_bankno` VARCHAR(80) NULL DEFAULT '',
  `i0201_bankcode` VARCHAR(80) NULL DEFAULT '',
  `i0201_1gunsu` INT NULL DEFAULT 0,
  `i0201_1kumak` BIGINT NULL DEFAULT 0,
  `i0201_2gunsu` INT NULL DEFAULT 0,
  `i0201_2kumak` BIGINT NULL DEFAULT 0,
  `i0201_3gunsu` INT NULL DEFAULT 0,
  `i0201_3kumak` BIGINT NULL DEFAULT 0,
  `i0201_4gunsu` INT NULL DEFAULT 0,
  `i0201_4kumak` BIGINT NULL DEFAULT 0,
  `i0201_5gunsu` INT NULL DEFAULT 0,
  `i0201_5kumak` BIGINT NULL DEFAULT 0,
  `i0201_pkumak` BIGINT NULL DEFAULT 0,
  `i0201_skumak` BIGINT NULL DEFAULT 0,
  `i0201_gkumak` BIGINT NULL DEFAULT 0,
  `i0201_jkumak` BIGINT NULL DEFAULT 0,
  `i0201_bigo` TEXT NULL DEFAULT '',
  `i0201_chamgo` TEXT NULL DEFAULT '',
  `i0201_saup` VARCHAR(80) NULL DEFAULT '',
  `i0201_weibgu` VARCHAR(80) NULL DEFAULT '',
  `i0201_chasu` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `i0202` (
  `i0202_jupsuno` VARCHAR(80) NULL DEFAULT '',
  `i0202_schasu` VARCHAR(80) NULL DEFAULT '',
  `i0202_milyun` VARCHAR(80) NULL DEFAULT '',
  `i0202_suname` VARCHAR(80) NULL DEFAULT '',
  `i0202_jinryogu` VARCHAR(80) NULL DEFAULT '',
  `i0202_sagoymd` VARCHAR(80) NULL DEFAULT '',
  `i0202_gigan` VARCHAR(80) NULL DEFAULT '',
  `i0202_1kumak` BIGINT NULL DEFAULT 0,
  `i0202_2kumak` BIGINT NULL DEFAULT 0,
  `i0202_3kumak` BIGINT NULL DEFAULT 0,
  `i0202_4kumak` BIGINT NULL DEFAULT 0,
  `i0202_5kumak` BIGINT NULL DEFAULT 0,
  `i0202_ilsu` INT NULL DEFAULT 0,
  `i0202_sayu` TEXT NULL DEFAULT '',
  `i0202_chamgo` TEXT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `i0203` (
  `i0203_jupsuno` VARCHAR(80) NULL DEFAULT '',
  `i0203_schasu` VARCHAR(80) NULL DEFAULT '',
  `i0203_milyun` VARCHAR(80) NULL DEFAULT '',
  `i0203_lineno` VARCHAR(80) NULL DEFAULT '',
  `i0203_hmcode` VARCHAR(80) NULL DEFAULT '',
  `i0203_yakgu` VARCHAR(80) NULL DEFAULT '',
  `i0203_ycode` VARCHAR(80) NULL DEFAULT '',
  `i0203_ysmyung` VARCHAR(80) NULL DEFAULT '',
  `i0203_ycode2` VARCHAR(80) NULL DEFAULT '',
  `i0203_ysmyung2` VARCHAR(80) NULL DEFAULT '',
  `i0203_danga` DOUBLE NULL DEFAULT 0,
  `i0203_danga2` DOUBLE NULL DEFAULT 0,
  `i0203_ilto` DOUBLE NULL DEFAULT 0,
  `i0203_ilto2` DOUBLE NULL DEFAULT 0,
  `i0203_chongto` DOUBLE NULL DEFAULT 0,
  `i0203_chongto2` DOUBLE NULL DEFAULT 0,
  `i0203_silto` DOUBLE NULL DEFAULT 0,
  `i0203_kumak` BIGINT NULL DEFAULT 0,
  `i0203_jokumak` BIGINT NULL DEFAULT 0,
  `i0203_sayu` TEXT NULL DEFAULT '',
  `i0203_reason` TEXT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `i040` (
  `i040_version` VARCHAR(80) NULL DEFAULT '',
  `i040_jupsuno` VARCHAR(80) NULL DEFAULT '',
  `i040_schasu` VARCHAR(80) NULL DEFAULT '',
  `i040_seosikno` VARCHAR(80) NULL DEFAULT '',
  `i040_yoyangkiho` VARCHAR(80) NULL DEFAULT '',
  `i040_daepyo` VARCHAR(80) NULL DEFAULT '',
  `i040_sjgubun` VARCHAR(80) NULL DEFAULT '',
  `i040_sendno` VARCHAR(80) NULL DEFAULT '',
  `i040_chungguno` VARCHAR(80) NULL DEFAULT '',
  `i040_jupymd` VARCHAR(80) NULL DEFAULT '',
  `i040_tongjiymd` VARCHAR(80) NULL DEFAULT '',
  `i040_payymd` VARCHAR(80) NULL DEFAULT '',
  `i040_bankno` VARCHAR(80) NULL DEFAULT '',
  `i040_bankcode` VARCHAR(80) NULL DEFAULT '',
  `i040_chung` BIGINT NULL DEFAULT 0,
  `i040_gkumak1` DOUBLE NULL DEFAULT 0,
  `i040_gkumak2` DOUBLE NULL DEFAULT 0,
  `i040_gyul` DOUBLE NULL DEFAULT 0,
  `i040_gkumak3` DOUBLE NULL DEFAULT 0,
  `i040_sotax` BIGINT NULL DEFAULT 0,
  `i040_jumintax` BIGINT NULL DEFAULT 0,
  `i040_gonjetax` BIGINT NULL DEFAULT 0,
  `i040_sayu` TEXT NULL DEFAULT '',
  `i040_chamgo` TEXT NULL DEFAULT '',
  `i040_saup` VARCHAR(80) NULL DEFAULT '',
  `i040_weibgu` VARCHAR(80) NULL DEFAULT '',
  `i040_chasu` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `h0611` (
  `h0611_sinnum` VARCHAR(80) NULL DEFAULT '',
  `h0611_snum` VARCHAR(80) NULL DEFAULT '',
  `h0611_yoyangnum` VARCHAR(80) NULL DEFAULT '',
  `h0611_damdangname` VARCHAR(80) NULL DEFAULT '',
  `h0611_chonggunsu` VARCHAR(80) NULL DEFAULT '',
  `h0611_hwasangsu` VARCHAR(80) NULL DEFAULT '',
  `h0611_chamgo` TEXT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `h0612` (
  `h0612_sinnum` VARCHAR(80) NULL DEFAULT '',
  `h0612_tnum` VARCHAR(80) NULL DEFAULT '',
  `h0612_tgubun` VARCHAR(80) NULL DEFAULT '',
  `h0612_ssinnum` VARCHAR(80) NULL DEFAULT '',
  `h0612_julnum` VARCHAR(80) NULL DEFAULT '',
  `h0612_pumcode` VARCHAR(80) NULL DEFAULT '',
  `h0612_pumname` VARCHAR(80) NULL DEFAULT '',
  `h0612_hwasu` VARCHAR(80) NULL DEFAULT '',
  `h0612_boneyuk` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `h0613` (
  `h0613_sinnum` VARCHAR(80) NULL DEFAULT '',
  `h0613_tnum` VARCHAR(80) NULL DEFAULT '',
  `h0613_tgubun` VARCHAR(80) NULL DEFAULT '',
  `h0613_ssinnum` VARCHAR(80) NULL DEFAULT '',
  `h0613_julnum` VARCHAR(80) NULL DEFAULT '',
  `h0613_bogubun` VARCHAR(80) NULL DEFAULT '',
  `h0613_bomyung` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `h0801` (
  `h0801_sinnum` VARCHAR(80) NULL DEFAULT '',
  `h0801_snum` VARCHAR(80) NULL DEFAULT '',
  `h0801_yoyangnum` VARCHAR(80) NULL DEFAULT '',
  `h0801_jakname` VARCHAR(80) NULL DEFAULT '',
  `h0801_hwakname` VARCHAR(80) NULL DEFAULT '',
  `h0801_symd` VARCHAR(80) NULL DEFAULT '',
  `h0801_chonggunsu` VARCHAR(80) NULL DEFAULT '',
  `h0801_chamgo` TEXT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `h0802` (
  `h0802_sinnum` VARCHAR(80) NULL DEFAULT '',
  `h0802_ycode` VARCHAR(80) NULL DEFAULT '',
  `h0802_cjulnum` VARCHAR(80) NULL DEFAULT '',
  `h0802_gmmyung` VARCHAR(80) NULL DEFAULT '',
  `h0802_myung` VARCHAR(80) NULL DEFAULT '',
  `h0802_size` VARCHAR(80) NULL DEFAULT '',
  `h0802_danwi` VARCHAR(80) NULL DEFAULT '',
  `h0802_julbigo` VARCHAR(80) NULL DEFAULT '',
  `h0802_avgkumak` VARCHAR(80) NULL DEFAULT '',
  `h0802_sungubun` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `h0803` (
  `h0803_sinnum` VARCHAR(80) NULL DEFAULT '',
  `h0803_cjulnum` VARCHAR(80) NULL DEFAULT '',
  `h0803_ymd` VARCHAR(80) NULL DEFAULT '',
  `h0803_saupkiho` VARCHAR(80) NULL DEFAULT '',
  `h0803_saupmyung` VARCHAR(80) NULL DEFAULT '',
  `h0803_ibsu` VARCHAR(80) NULL DEFAULT '',
  `h0803_ibdanga` VARCHAR(80) NULL DEFAULT '',
  `h0803_ibchongkumak` VARCHAR(80) NULL DEFAULT '',
  `h0803_bigo` TEXT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- filled by REPLACE INTO i020 VALUES (...) in frmEDI: column order is the order of those values
CREATE TABLE IF NOT EXISTS `i020` (
  `i020_jupsuno` VARCHAR(80) NULL DEFAULT '',
  `i020_schasu` VARCHAR(80) NULL DEFAULT '',
  `i020_seosikno` VARCHAR(80) NULL DEFAULT '',
  `i020_yoyangkiho` VARCHAR(80) NULL DEFAULT '',
  `i020_fuymd` VARCHAR(80) NULL DEFAULT '',
  `i020_tongjiymd` VARCHAR(80) NULL DEFAULT '',
  `i020_jupsugubun` VARCHAR(80) NULL DEFAULT '',
  `i020_bankno` VARCHAR(80) NULL DEFAULT '',
  `i020_bankcode` VARCHAR(80) NULL DEFAULT '',
  `i020_ibgunsu` VARCHAR(80) NULL DEFAULT '',
  `i020_ibsgunsu` VARCHAR(80) NULL DEFAULT '',
  `i020_ibbgunsu` VARCHAR(80) NULL DEFAULT '',
  `i020_ibjgunsu` VARCHAR(80) NULL DEFAULT '',
  `i020_wegunsu` VARCHAR(80) NULL DEFAULT '',
  `i020_wesgunsu` VARCHAR(80) NULL DEFAULT '',
  `i020_webgunsu` VARCHAR(80) NULL DEFAULT '',
  `i020_wejgunsu` VARCHAR(80) NULL DEFAULT '',
  `i020_gunsu` VARCHAR(80) NULL DEFAULT '',
  `i020_sgunsu` VARCHAR(80) NULL DEFAULT '',
  `i020_bgunsu` VARCHAR(80) NULL DEFAULT '',
  `i020_jgunsu` VARCHAR(80) NULL DEFAULT '',
  `i020_ibchung` VARCHAR(80) NULL DEFAULT '',
  `i020_ibskumak` VARCHAR(80) NULL DEFAULT '',
  `i020_ibbkumak` VARCHAR(80) NULL DEFAULT '',
  `i020_ibjkumak` VARCHAR(80) NULL DEFAULT '',
  `i020_wechung` VARCHAR(80) NULL DEFAULT '',
  `i020_weskumak` VARCHAR(80) NULL DEFAULT '',
  `i020_webkumak` VARCHAR(80) NULL DEFAULT '',
  `i020_wejkumak` VARCHAR(80) NULL DEFAULT '',
  `i020_chung` VARCHAR(80) NULL DEFAULT '',
  `i020_skumak` VARCHAR(80) NULL DEFAULT '',
  `i020_bkumak` VARCHAR(80) NULL DEFAULT '',
  `i020_jkumak` VARCHAR(80) NULL DEFAULT '',
  `i020_tax` VARCHAR(80) NULL DEFAULT '',
  `i020_jumintax` VARCHAR(80) NULL DEFAULT '',
  `i020_sotax` VARCHAR(80) NULL DEFAULT '',
  `i020_wontax` VARCHAR(80) NULL DEFAULT '',
  `i020_kwakumak` VARCHAR(80) NULL DEFAULT '',
  `i020_whankumak` VARCHAR(80) NULL DEFAULT '',
  `i020_sunkumak` VARCHAR(80) NULL DEFAULT '',
  `i020_chakumak` VARCHAR(80) NULL DEFAULT '',
  `i020_chasogae` VARCHAR(80) NULL DEFAULT '',
  `i020_silkumak` VARCHAR(80) NULL DEFAULT '',
  `i020_chamgo` TEXT NULL DEFAULT '',
  `i020_bankno2` VARCHAR(80) NULL DEFAULT '',
  `i020_yyyygbn` VARCHAR(80) NULL DEFAULT '',
  `i020_bankcode2` VARCHAR(80) NULL DEFAULT '',
  `i020_chasu` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- filled by REPLACE INTO i0301 VALUES (...) in frmEDI: column order is the order of those values
CREATE TABLE IF NOT EXISTS `i0301` (
  `i0301_jupsuno` VARCHAR(80) NULL DEFAULT '',
  `i0301_simsachasu` VARCHAR(80) NULL DEFAULT '',
  `i0301_seosikno` VARCHAR(80) NULL DEFAULT '',
  `i0301_yoyangkiho` VARCHAR(80) NULL DEFAULT '',
  `i0301_gubun` VARCHAR(80) NULL DEFAULT '',
  `i0301_tongjiymd` VARCHAR(80) NULL DEFAULT '',
  `i0301_gensu` VARCHAR(80) NULL DEFAULT '',
  `i0301_simsagensu` VARCHAR(80) NULL DEFAULT '',
  `i0301_notgensu` VARCHAR(80) NULL DEFAULT '',
  `i0301_boryugensu` VARCHAR(80) NULL DEFAULT '',
  `i0301_disgensu` VARCHAR(80) NULL DEFAULT '',
  `i0301_chung` VARCHAR(80) NULL DEFAULT '',
  `i0301_simsachung` VARCHAR(80) NULL DEFAULT '',
  `i0301_notchung` VARCHAR(80) NULL DEFAULT '',
  `i0301_boryuchung` VARCHAR(80) NULL DEFAULT '',
  `i0301_dischung` VARCHAR(80) NULL DEFAULT '',
  `i0301_okchung` VARCHAR(80) NULL DEFAULT '',
  `i0301_chamgo` TEXT NULL DEFAULT '',
  `i0301_i0301sinno` VARCHAR(80) NULL DEFAULT '',
  `i0301_i0301ilyun` VARCHAR(80) NULL DEFAULT '',
  `i0301_i0301area` VARCHAR(80) NULL DEFAULT '',
  `i0301_i0301cowork` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- filled by REPLACE INTO i0302 VALUES (...) in frmEDI: column order is the order of those values
CREATE TABLE IF NOT EXISTS `i0302` (
  `i0302_jupsuno` VARCHAR(80) NULL DEFAULT '',
  `i0302_simsachasu` VARCHAR(80) NULL DEFAULT '',
  `i0302_milyun` VARCHAR(80) NULL DEFAULT '',
  `i0302_suname` VARCHAR(80) NULL DEFAULT '',
  `i0302_chung` VARCHAR(80) NULL DEFAULT '',
  `i0302_okchung` VARCHAR(80) NULL DEFAULT '',
  `i0302_dischung` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- filled by REPLACE INTO i0303 VALUES (...) in frmEDI: column order is the order of those values
CREATE TABLE IF NOT EXISTS `i0303` (
  `i0303_jupsuno` VARCHAR(80) NULL DEFAULT '',
  `i0303_simsachasu` VARCHAR(80) NULL DEFAULT '',
  `i0303_milyun` VARCHAR(80) NULL DEFAULT '',
  `i0303_lineno` VARCHAR(80) NULL DEFAULT '',
  `i0303_sayu` TEXT NULL DEFAULT '',
  `i0303_chamgo` TEXT NULL DEFAULT '',
  `i0303_diskumak` VARCHAR(80) NULL DEFAULT '',
  `i0303_disilto` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- filled by REPLACE INTO i0601 VALUES (...) in frmEDI: column order is the order of those values
CREATE TABLE IF NOT EXISTS `i0601` (
  `i0601_tongno` VARCHAR(80) NULL DEFAULT '',
  `i0601_seosikno` VARCHAR(80) NULL DEFAULT '',
  `i0601_yoyangkiho` VARCHAR(80) NULL DEFAULT '',
  `i0601_damdang` VARCHAR(80) NULL DEFAULT '',
  `i0601_chamjo` TEXT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- filled by REPLACE INTO i0602 VALUES (...) in frmEDI: column order is the order of those values
CREATE TABLE IF NOT EXISTS `i0602` (
  `i0602_tongno` VARCHAR(80) NULL DEFAULT '',
  `i0602_sinno` VARCHAR(80) NULL DEFAULT '',
  `i0602_singubun` VARCHAR(80) NULL DEFAULT '',
  `i0602_lineno` VARCHAR(80) NULL DEFAULT '',
  `i0602_jojaegubun` VARCHAR(80) NULL DEFAULT '',
  `i0602_infogubun` VARCHAR(80) NULL DEFAULT '',
  `i0602_sinpcode` VARCHAR(80) NULL DEFAULT '',
  `i0602_pmyung` VARCHAR(80) NULL DEFAULT '',
  `i0602_infoneyong` TEXT NULL DEFAULT '',
  `i0602_dataneyong` TEXT NULL DEFAULT '',
  `i0602_gubisu` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- filled by REPLACE INTO i0603 VALUES (...) in frmEDI: column order is the order of those values
CREATE TABLE IF NOT EXISTS `i0603` (
  `i0603_tongno` VARCHAR(80) NULL DEFAULT '',
  `i0603_sinno` VARCHAR(80) NULL DEFAULT '',
  `i0603_singubun` VARCHAR(80) NULL DEFAULT '',
  `i0603_lineno` VARCHAR(80) NULL DEFAULT '',
  `i0603_datagubun` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- read by modCheck.32 (bundle drug codes), upper-case names as the SQL writes them
CREATE TABLE IF NOT EXISTS `tbjbd52` (
  `low_iqty_medc_cd` VARCHAR(40) NULL DEFAULT '',
  `high_iqty_medc_cd` VARCHAR(40) NULL DEFAULT '',
  `unit_cnt` DOUBLE NULL DEFAULT 0,
  `adpt_stat_type` VARCHAR(10) NULL DEFAULT '',
  `adpt_fr_dt` VARCHAR(8) NULL DEFAULT '',
  `adpt_to_dt` VARCHAR(8) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `dementiaresultlist` (
  `drl_chart` VARCHAR(80) NULL DEFAULT '',
  `drl_symd` VARCHAR(80) NULL DEFAULT '',
  `drl_eymd` VARCHAR(80) NULL DEFAULT '',
  `drl_dc` VARCHAR(80) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;


-- Ward records (screen review result tabs: nursing notes, vital signs, as-needed medication, diet history)
CREATE TABLE IF NOT EXISTS `ns` (
  `ns_chart` VARCHAR(40) NULL DEFAULT '', `ns_ymd` VARCHAR(40) NULL DEFAULT '', `ns_time` VARCHAR(40) NULL DEFAULT '',
  `ns_focus` VARCHAR(80) NULL DEFAULT '', `ns_content` TEXT NULL, `ns_nurse` VARCHAR(80) NULL DEFAULT '',
  `ns_dc` VARCHAR(40) NULL DEFAULT '', KEY (`ns_chart`, `ns_ymd`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `vital` (
  `vs_chart` VARCHAR(40) NULL DEFAULT '', `vs_ymd` VARCHAR(40) NULL DEFAULT '', `vs_time` VARCHAR(40) NULL DEFAULT '',
  `vs_sbp` VARCHAR(40) NULL DEFAULT '', `vs_dbp` VARCHAR(40) NULL DEFAULT '', `vs_pulse` VARCHAR(40) NULL DEFAULT '',
  `vs_resp` VARCHAR(40) NULL DEFAULT '', `vs_temp` VARCHAR(40) NULL DEFAULT '', `vs_spo2` VARCHAR(40) NULL DEFAULT '',
  `vs_nurse` VARCHAR(80) NULL DEFAULT '', `vs_dc` VARCHAR(40) NULL DEFAULT '', KEY (`vs_chart`, `vs_ymd`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `ntpr` (
  `ntpr_chart` VARCHAR(40) NULL DEFAULT '', `ntpr_ymd` VARCHAR(40) NULL DEFAULT '', `ntpr_time` VARCHAR(40) NULL DEFAULT '',
  `ntpr_yscode` VARCHAR(40) NULL DEFAULT '', `ntpr_myung` VARCHAR(80) NULL DEFAULT '', `ntpr_qty` VARCHAR(40) NULL DEFAULT '',
  `ntpr_reason` VARCHAR(80) NULL DEFAULT '', `ntpr_result` VARCHAR(80) NULL DEFAULT '', `ntpr_nurse` VARCHAR(80) NULL DEFAULT '',
  `ntpr_dc` VARCHAR(40) NULL DEFAULT '', KEY (`ntpr_chart`, `ntpr_ymd`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `foodhistory` (
  `fh_chart` VARCHAR(40) NULL DEFAULT '', `fh_ymd` VARCHAR(40) NULL DEFAULT '', `fh_meal` VARCHAR(40) NULL DEFAULT '',
  `fh_code` VARCHAR(40) NULL DEFAULT '', `fh_myung` VARCHAR(80) NULL DEFAULT '', `fh_gubun` VARCHAR(40) NULL DEFAULT '',
  `fh_chamgo` VARCHAR(80) NULL DEFAULT '', `fh_dc` VARCHAR(40) NULL DEFAULT '', KEY (`fh_chart`, `fh_ymd`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Tables the library (cspModCommon) reads: users, code names, price per point
CREATE TABLE IF NOT EXISTS `users` (
  `us_id` VARCHAR(40) NOT NULL, `us_name` VARCHAR(80) NULL DEFAULT '', `us_part` VARCHAR(40) NULL DEFAULT '',
  `us_aprint` VARCHAR(40) NULL DEFAULT '', PRIMARY KEY (`us_id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `codemyung` (
  `cm_kind` VARCHAR(40) NOT NULL, `cm_code` VARCHAR(40) NOT NULL, `cm_name` VARCHAR(200) NULL DEFAULT '',
  PRIMARY KEY (`cm_kind`, `cm_code`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `jumdanga` (
  `jd_yuhyung` VARCHAR(40) NOT NULL, `jd_symd` VARCHAR(40) NOT NULL, `jd_danga` DOUBLE NULL DEFAULT 0,
  PRIMARY KEY (`jd_yuhyung`, `jd_symd`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
