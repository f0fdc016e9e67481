-- Stand-in for SQL Server built-ins the programs' SQL calls that MariaDB lacks: GETDATE(), LEN(),
-- STR() and the sysobjects catalog view (table-exists checks). Load into every database
-- (005_GALLELIX/db/crear.sh does; the ADODB/OleDb stand-ins do after CREATE DATABASE).
-- One statement per line, each ending with ';' (no DELIMITER needed).
CREATE OR REPLACE FUNCTION GETDATE() RETURNS DATETIME NOT DETERMINISTIC RETURN NOW();
CREATE OR REPLACE FUNCTION LEN(s LONGTEXT) RETURNS INT DETERMINISTIC RETURN CHAR_LENGTH(RTRIM(s));
CREATE OR REPLACE FUNCTION STR(x DOUBLE) RETURNS VARCHAR(10) DETERMINISTIC RETURN IF(CHAR_LENGTH(ROUND(x, 0)) > 10, '**********', LPAD(ROUND(x, 0), 10, ' '));
CREATE OR REPLACE VIEW sysobjects AS SELECT TABLE_NAME AS name FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE();
