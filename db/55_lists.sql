-- Claim lists, prints and additional claims (frmSimsaAdd, frmChungMyungdan, ...): columns their SQL reads.
USE `cs2002`;

-- 마약관리 · 가사간호 대상 약 구분 ('1', '2'): frmSimsaAdd 의 마약관리 대상 명단과 AL010 자동 입력
ALTER TABLE `ys` ADD COLUMN IF NOT EXISTS `ys_etc2` VARCHAR(80) NULL DEFAULT '';

-- 수가 사용중지일과 그 안내 (frmSimsaAdd.ysStopSeek), 일반 단가 (jkDangaSeek, 일반 유형 06), 한방은 hys/hjk
ALTER TABLE `ys` ADD COLUMN IF NOT EXISTS `ys_jungji` VARCHAR(80) NULL DEFAULT '';
ALTER TABLE `ys` ADD COLUMN IF NOT EXISTS `ys_etc7` VARCHAR(80) NULL DEFAULT '';
ALTER TABLE `hys` ADD COLUMN IF NOT EXISTS `ys_jungji` VARCHAR(80) NULL DEFAULT '';
ALTER TABLE `hys` ADD COLUMN IF NOT EXISTS `ys_etc7` VARCHAR(80) NULL DEFAULT '';
ALTER TABLE `hys` ADD COLUMN IF NOT EXISTS `ys_notjumsu` VARCHAR(80) NULL DEFAULT '';
ALTER TABLE `jk` ADD COLUMN IF NOT EXISTS `jk_ildanga` VARCHAR(80) NULL DEFAULT '';
ALTER TABLE `hjk` ADD COLUMN IF NOT EXISTS `jk_ildanga` VARCHAR(80) NULL DEFAULT '';
