-- Databases of dorraRio in MariaDB. SQL Server schema x = MariaDB database x; names without a
-- schema live in the database of the connection string (dorraRio).
DROP DATABASE IF EXISTS dorraRio;
DROP DATABASE IF EXISTS bdp;
DROP DATABASE IF EXISTS cli;
DROP DATABASE IF EXISTS alm;
CREATE DATABASE dorraRio CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE bdp CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE cli CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE alm CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;

-- Account of the SQL Server stand-in (stubs/SqlServerStandIn/standin.json).
CREATE USER IF NOT EXISTS 'dorra'@'localhost' IDENTIFIED BY 'dorra';
CREATE USER IF NOT EXISTS 'dorra'@'127.0.0.1' IDENTIFIED BY 'dorra';
GRANT ALL PRIVILEGES ON dorraRio.* TO 'dorra'@'localhost', 'dorra'@'127.0.0.1';
GRANT ALL PRIVILEGES ON bdp.* TO 'dorra'@'localhost', 'dorra'@'127.0.0.1';
GRANT ALL PRIVILEGES ON cli.* TO 'dorra'@'localhost', 'dorra'@'127.0.0.1';
GRANT ALL PRIVILEGES ON alm.* TO 'dorra'@'localhost', 'dorra'@'127.0.0.1';
GRANT SELECT ON mysql.proc TO 'dorra'@'localhost', 'dorra'@'127.0.0.1';
