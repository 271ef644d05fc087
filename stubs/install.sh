#!/bin/bash
# Stand-in for the product's installer: lays out an installed copy for this user.
# Usage: stubs/install.sh [install folder] [source folder]
#   (defaults ~/Xam12PS and /media/cdrom; build src/ first)
# It writes the HKLM values the program reads (InstallDir = the build output, DatabaseDir,
# TempDir, DataDir12, SourceDir) through XamRegTool.exe, makes the three database files from
# src/Schema.sql, the data and template folders (each spelling the code uses resolves) and blank
# templates named as pv_csSystemTemplate, with blank preview pictures. It makes no key and no
# install date: the licence and trial checks stay as they are. SourceDir is the product's CD:
# a year's data counts only when its folder's first three characters differ from SourceDir's
# (SetYear_Of_EnabledSub), so it must not lie under the install folder.
set -euo pipefail
ROOT=$(cd "$(dirname "$0")/.." && pwd)
BIN=${XAM_BIN:-$ROOT/src/bin/Debug/net48}
DIR=$(mkdir -p "${1:-$HOME/Xam12PS}" && cd "${1:-$HOME/Xam12PS}" && pwd)
[ -f "$BIN/Xam12PS.exe" ] || { echo "build src/Xam12PS.vbproj first" >&2; exit 1; }

mkdir -p "$DIR"/Database/Update "$DIR"/Template/{Word,ICHITARO} "$DIR"/Data12/{TXT,PDF,WORD,ICHITARO,voice}/N000
ln -sfn Word "$DIR/Template/word";     ln -sfn Word "$DIR/Template/WORD"
ln -sfn ICHITARO "$DIR/Template/Ichitaro"
ln -sfn WORD "$DIR/Data12/Word";       ln -sfn WORD "$DIR/Data12/word"
ln -sfn ICHITARO "$DIR/Data12/Ichitaro"

for db in IndexTbl_P IndexTbl_P_Master UpdateLog; do
  rm -f "$DIR/Database/$db.mdb"
  sqlite3 "$DIR/Database/$db.mdb" < "$BIN/Schema.sql"
done
for y in $(seq 2000 2012); do
  sqlite3 "$DIR/Database/IndexTbl_P.mdb" "INSERT INTO YearSelect VALUES ($y, 0);"
done

# blank templates, with the blank preview pictures the make-test wizard shows (カスタム設定.bmp for any other)
BMP=Qk06AAAAAAAAADYAAAAoAAAAAQAAAAEAAAABABgAAAAAAAQAAAATCwAAEwsAAAAAAAAAAAAA////AA==
for t in A4横段組 A4縦 A4縦段組 B4横 B4横段組 B4縦 B4縦段組 B5横 B5縦 B5縦-無地; do
  : > "$DIR/Template/Word/$t.dot"
  : > "$DIR/Template/ICHITARO/$t.jtt"
  echo $BMP | base64 -d > "$DIR/Template/$t.BMP"
done
echo $BMP | base64 -d > "$DIR/Template/カスタム設定.bmp"

REG=$(mktemp)
key='LANRILOR\XAM2012\Physics'
printf '%s\n' "$key" InstallDir "$BIN" "$key" DatabaseDir "$DIR/Database" "$key" TempDir "$DIR/Template" \
  "$key" DataDir12 "$DIR/Data12" "$key" SourceDir "${2:-/media/cdrom}" | iconv -t SHIFT_JIS > "$REG"
mono "$BIN/XamRegTool.exe" "$REG"
rm -f "$REG"
echo "installed in $DIR"
