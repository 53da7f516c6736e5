-- The database user that the example's default connection string (APOIO_CONEXAO) logs in as.
CREATE USER IF NOT EXISTS 'apoio'@'localhost' IDENTIFIED BY 'apoio';
CREATE USER IF NOT EXISTS 'apoio'@'127.0.0.1' IDENTIFIED BY 'apoio';
GRANT ALL ON `nss`.* TO 'apoio'@'localhost', 'apoio'@'127.0.0.1';
GRANT ALL ON `apoio`.* TO 'apoio'@'localhost', 'apoio'@'127.0.0.1';
