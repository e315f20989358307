-- Database of the activation program (opened as App_path1()\ProductInfo.mdb), as a SQLite
-- script. Built by stubs/install.sh with the sqlite3 CLI. The code must equal the one in
-- 002_MiveMex/src/Data/networkplus-Quatetro.sql so both programs compute the same product ID.
CREATE TABLE CodeInfo (Product_Name TEXT COLLATE NOCASE, Product_Code TEXT);
INSERT INTO CodeInfo VALUES ('Network+', 'NP7309');
