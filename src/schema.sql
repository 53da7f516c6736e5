-- The tables that Apoio.UI's screens read and write (MariaDB). `nss` is the maker's shared
-- database; `apoio` is the calling program's own, which holds its settings.
CREATE DATABASE IF NOT EXISTS `nss` CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS `apoio` CHARACTER SET utf8mb4;

-- The systems that share nss, found by their table prefix (GetIdSistema).
CREATE TABLE IF NOT EXISTS `nss`.`sistemas` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `prefixo` VARCHAR(30) NOT NULL UNIQUE,
  `nome` VARCHAR(60) NOT NULL
);
INSERT IGNORE INTO `nss`.`sistemas` (`id`, `prefixo`, `nome`) VALUES (1, 'apoio_', 'Apoio.UI');

CREATE TABLE IF NOT EXISTS `nss`.`permissao_menu` (
  `id_permissao` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `descricao` VARCHAR(50) NOT NULL
);

-- One row a menu item of a profile, for each system, read back in the order written.
CREATE TABLE IF NOT EXISTS `nss`.`permissao_menu_det` (
  `id_sistema` INT NOT NULL,
  `id_detalhe` INT NOT NULL,
  `id_permissao` INT NOT NULL,
  `name` VARCHAR(100) NOT NULL,
  `text` VARCHAR(200) NOT NULL,
  `parent_id` INT NOT NULL,
  `habilitado` TINYINT(1) NOT NULL,
  KEY (`id_sistema`, `id_permissao`)
);

CREATE TABLE IF NOT EXISTS `nss`.`usuarios` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `nome` VARCHAR(60) NOT NULL,
  `perfil_menu` INT NULL
);

-- The audit log; descricao, nome_computador and mac_address hold ENCODE output.
CREATE TABLE IF NOT EXISTS `nss`.`rastreamento` (
  `id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `data_hora` DATETIME NOT NULL,
  `banco` VARCHAR(64) NOT NULL,
  `tabela` VARCHAR(64) NOT NULL,
  `tipo` CHAR(1) NOT NULL,
  `cod_usuario` INT NOT NULL,
  `login_usuario` VARCHAR(30) NOT NULL,
  `descricao` BLOB,
  `nome_computador` BLOB,
  `mac_address` BLOB,
  `versao` VARCHAR(20)
);

CREATE TABLE IF NOT EXISTS `apoio`.`configuracoes` (
  `nome` VARCHAR(100) NOT NULL PRIMARY KEY,
  `tipo` VARCHAR(20) NOT NULL,
  `valor` VARCHAR(255) NOT NULL,
  `valor_padrao` VARCHAR(255) NOT NULL,
  `descricao` VARCHAR(255) NOT NULL DEFAULT '',
  `acesso` INT NOT NULL DEFAULT 0
);
INSERT IGNORE INTO `apoio`.`configuracoes` VALUES
  ('sistema.forms.showInTaskbar', 'Boolean', 'True', 'True', 'Mostra as janelas na barra de tarefas.', 0);
