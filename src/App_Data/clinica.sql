-- The clinic's database: loaded by site.sh into a running MariaDB, anew at every start.
DROP DATABASE IF EXISTS clinica;
CREATE DATABASE clinica CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE OR REPLACE USER 'clinica'@'127.0.0.1' IDENTIFIED BY 'clinica';
CREATE OR REPLACE USER 'clinica'@'localhost' IDENTIFIED BY 'clinica';
GRANT ALL ON clinica.* TO 'clinica'@'127.0.0.1';
GRANT ALL ON clinica.* TO 'clinica'@'localhost';
USE clinica;
