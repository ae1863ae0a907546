-- Claim check: base rates (clsCalculate.kibonRead reads them and hands them out as KiYs(no); co-payment rates etc.).
USE `cs2002`;

CREATE TABLE IF NOT EXISTS `kibon` (
  `ki_saup` VARCHAR(40) NOT NULL DEFAULT '',
  `ki_yh` VARCHAR(1) NOT NULL DEFAULT 'Y',
  `ki_yuhyung` VARCHAR(40) NOT NULL DEFAULT '',
  `ki_symd` VARCHAR(8) NOT NULL DEFAULT '',
  `ki_no` INT NOT NULL DEFAULT 0,
  `ki_value` DOUBLE NULL DEFAULT 0,
  PRIMARY KEY (`ki_saup`, `ki_yh`, `ki_yuhyung`, `ki_symd`, `ki_no`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
