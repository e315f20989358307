#!/bin/bash
# Stand-in for the product's setup program: makes the folders the two programs write into and
# builds their databases from the SQL scripts that ship with the code. Run as root, before the
# programs or the tests. Mono's CommonApplicationData folder is /usr/share.
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
cad=/usr/share

# 002 MiveMex: App_path(), its result folders, and the folder of ITELogFile.log
app="$cad/MiveMexs.com/ITESetup/N10-009(Networkplus)/Networkplus"
mkdir -p "$app/results" "$app/Simures" "$app/Reports"
rm -f "$app/networkplus-Quatetro.mdb"
sqlite3 -bail "$app/networkplus-Quatetro.mdb" < "$root/002_MiveMex/src/Data/networkplus-Quatetro.sql"

# 003 Registration: App_path1() and its User folder
reg="$cad/CalsaTo.com/ITESetup/N10-008(Networkplus)"
mkdir -p "$reg/User"
rm -f "$reg/ProductInfo.mdb"
sqlite3 -bail "$reg/ProductInfo.mdb" < "$root/003_Registration/src/Data/ProductInfo.sql"

echo "Databases built: $app/networkplus-Quatetro.mdb, $reg/ProductInfo.mdb"
