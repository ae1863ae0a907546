-- Databases that the settings name (config/braneTec.ini): main `cs2002` (WSREC.DBDir, which the code also names directly); site "01":
-- treatment `jinryo01`, claims inpatient `disk01`, outpatient `gdisk01`, hanbang `hdisk01`/`hgdisk01`,
-- `mis01`; plus `test`. User brane/brane.
CREATE DATABASE IF NOT EXISTS `jinryo01` DEFAULT CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS `disk01`   DEFAULT CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS `gdisk01`  DEFAULT CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS `hdisk01`  DEFAULT CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS `hgdisk01` DEFAULT CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS `mis01`    DEFAULT CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS `test`     DEFAULT CHARACTER SET utf8mb4;
-- A fresh server may already hold a latin1 `test`.
ALTER DATABASE `test` DEFAULT CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS `cs2002`   DEFAULT CHARACTER SET utf8mb4;

CREATE USER IF NOT EXISTS 'brane'@'localhost' IDENTIFIED BY 'brane';
CREATE USER IF NOT EXISTS 'brane'@'127.0.0.1' IDENTIFIED BY 'brane';
GRANT ALL PRIVILEGES ON *.* TO 'brane'@'localhost';
GRANT ALL PRIVILEGES ON *.* TO 'brane'@'127.0.0.1';
FLUSH PRIVILEGES;
