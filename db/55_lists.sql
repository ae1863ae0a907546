-- Claim lists, prints and additional claims (frmSimsaAdd, frmChungMyungdan, ...): columns their SQL reads.
USE `cs2002`;

-- Narcotics / home-care drug class ('1', '2'): frmSimsaAdd's narcotics list and the automatic AL010 entry
ALTER TABLE `ys` ADD COLUMN IF NOT EXISTS `ys_etc2` VARCHAR(80) NULL DEFAULT '';

-- Fee code stop date and its notice (frmSimsaAdd.ysStopSeek), general price (jkDangaSeek, general type 06); hanbang in hys/hjk
ALTER TABLE `ys` ADD COLUMN IF NOT EXISTS `ys_jungji` VARCHAR(80) NULL DEFAULT '';
ALTER TABLE `ys` ADD COLUMN IF NOT EXISTS `ys_etc7` VARCHAR(80) NULL DEFAULT '';
ALTER TABLE `hys` ADD COLUMN IF NOT EXISTS `ys_jungji` VARCHAR(80) NULL DEFAULT '';
ALTER TABLE `hys` ADD COLUMN IF NOT EXISTS `ys_etc7` VARCHAR(80) NULL DEFAULT '';
ALTER TABLE `hys` ADD COLUMN IF NOT EXISTS `ys_notjumsu` VARCHAR(80) NULL DEFAULT '';
ALTER TABLE `jk` ADD COLUMN IF NOT EXISTS `jk_ildanga` VARCHAR(80) NULL DEFAULT '';
ALTER TABLE `hjk` ADD COLUMN IF NOT EXISTS `jk_ildanga` VARCHAR(80) NULL DEFAULT '';
