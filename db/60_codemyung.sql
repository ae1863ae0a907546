-- Code names (codemyung) that CodeMyungSeek shows, for the codes the module's own files name, with the names
-- they give: 유형 from frmChungGu's type list (cmbYuhyung; "00 전체" is the all-types choice, not a code);
-- 종별 from frmEDISutakSimsa's Select Case (7 from frmSimsa's gi_jongbl CASE); 공상 from the comments on the
-- Gongsangchk branches of modSimsa (C) and frmSimsaAdd (4, E, G). 급여제한 and 점검구분 codes are named nowhere.
SET NAMES utf8mb4;
USE `cs2002`;

INSERT IGNORE INTO `codemyung` (`cm_kind`, `cm_code`, `cm_name`) VALUES
  ('유형', '04', '건강보험'), ('유형', '05', '의료급여'), ('유형', '06', '일반'), ('유형', '07', '자보'),
  ('유형', '08', '산재'), ('유형', '09', '보험100%'),
  ('종별', '1', '1종'), ('종별', '2', '2종'), ('종별', '4', '행려'), ('종별', '6', '2종장애 2차진료'),
  ('종별', '7', '2종장애'), ('종별', '8', '2종장애 1차진료'), ('종별', '9', '노숙자 및 외국인 근로자'),
  ('공상', '4', '산재추가'), ('공상', 'C', '보훈'), ('공상', 'E', '일반적용'), ('공상', 'G', '사업재해시 일반부담금 포함요청');
