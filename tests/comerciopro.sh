#!/usr/bin/env bash
# Makes the ComercioPro source database that ImportComercioPro migrates, afresh: database
# comerciopro on the backend's MariaDB (scripts/backend.sh start), user comerciopro, password
# comerciopro, data tests/comerciopro.sql in the shape of a version: 21B (default) has the table
# C_Marcas, 19 and 21A have not.
#   bash tests/comerciopro.sh [21B|19|21A]
set -euo pipefail
cd "$(dirname "$0")"
version="${1:-21B}"
mysql --protocol=socket -uroot <<SQL
DROP DATABASE IF EXISTS comerciopro;
CREATE DATABASE comerciopro CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE USER IF NOT EXISTS 'comerciopro'@'127.0.0.1' IDENTIFIED BY 'comerciopro';
CREATE USER IF NOT EXISTS 'comerciopro'@'localhost' IDENTIFIED BY 'comerciopro';
GRANT ALL PRIVILEGES ON comerciopro.* TO 'comerciopro'@'127.0.0.1';
GRANT ALL PRIVILEGES ON comerciopro.* TO 'comerciopro'@'localhost';
SQL
mysql --protocol=socket -uroot --default-character-set=utf8mb4 comerciopro <comerciopro.sql
if [ "$version" != "21B" ]; then
    mysql --protocol=socket -uroot comerciopro -e "DROP TABLE C_Marcas"
fi
echo "comerciopro ($version): servidor 127.0.0.1, base comerciopro, usuario comerciopro, password comerciopro"
