#!/bin/bash
# Starts SmartOffice here: the SQL Server stand-in on a loopback port with a database made from
# the schema script, the local connection list (SmartOffice.mdb) pointing at it, and the program
# under a display with MONO_IOMAP=all. Log in as admin / admin.
#
#   ./run.sh            PORT=14333 and the local folder SMART_DIR=~/.smartoffice by default
#
# The local folder stands for C:\Smart: it holds SmartOffice.mdb and the stand-in's database
# files, and is handed to the program as its first argument. The database is made on the first
# start and kept after that; delete the folder to start from the schema again.
set -e
cd "$(dirname "$0")"
PORT=${PORT:-14333}
SMART_DIR=${SMART_DIR:-$HOME/.smartoffice}
mkdir -p "$SMART_DIR/sql"

dotnet build stubs/SqlServer/SqlServer.vbproj -v q -nologo
dotnet build src/SmartOffice.vbproj -v q -nologo
dotnet build stubs/Vage/Vage.vbproj -v q -nologo

SQL_ARGS=("$PORT" --data "$SMART_DIR/sql")
if [ ! -f "$SMART_DIR/sql/SmartOffice.db" ]; then
  SQL_ARGS+=(--catalog SmartOffice --script src/Baza/SmartOffice.sql)
fi
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe "${SQL_ARGS[@]}" &
SQL_PID=$!
trap 'kill $SQL_PID 2>/dev/null' EXIT
until (exec 3<>"/dev/tcp/127.0.0.1/$PORT") 2>/dev/null; do
  kill -0 $SQL_PID 2>/dev/null || { echo "the SQL Server stand-in did not start" >&2; exit 1; }
  sleep 0.5
done

# The saved connection: SmartOffice.mdb is the ADODB stand-in's SQLite file. Its row is written on
# the first start; later starts only point it at this start's port, so what the settings screen
# saved in it stays (and a deleted row stays deleted: the first-run wizard opens).
if [ ! -f "$SMART_DIR/SmartOffice.mdb" ]; then
  sqlite3 "$SMART_DIR/SmartOffice.mdb" < src/Baza/SmartOffice.mdb.sql
  sqlite3 "$SMART_DIR/SmartOffice.mdb" <<SQL
INSERT INTO Config (ID, Naziv, Server, Baza, "User", Password, KonekcijaAuth, DefMT)
  VALUES (1, 'SmartOffice', '127.0.0.1,$PORT', 'SmartOffice', 'sa', 'sa', 0, 1);
SQL
fi
sqlite3 "$SMART_DIR/SmartOffice.mdb" "UPDATE Config SET Server = '127.0.0.1,$PORT' WHERE ID = 1"

# The scales' transfer programs (stubs/Vage): Mono finds the bare names the program starts (cmd,
# DIGIWTCP) on PATH. Their folders: the vendors' (c:\GWWIN, c:\Vaga, c:\Program Files\DibalCOM)
# below the working folder, where Mono puts a relative c:\ path, C: the same folder as c: (Mono
# would take either for the other), and DIGIWTCP's Vage in the local folder.
export PATH="$PWD/stubs/Vage/bin/Debug/net48:$PATH"
[ -e C: ] && [ ! -e c: ] && ln -s C: c:
mkdir -p c:/GWWIN/PODATCI c:/Vaga "c:/Program Files/DibalCOM" "$SMART_DIR/Vage"
[ -e C: ] || ln -s c: C:

export MONO_IOMAP=all Temp=${Temp:-/tmp}  # the main window keeps its toolbar layout in %Temp%
if [ -n "$DISPLAY" ]; then
  mono src/bin/Debug/net48/SmartOffice.exe "$SMART_DIR"
else
  xvfb-run -a mono src/bin/Debug/net48/SmartOffice.exe "$SMART_DIR"
fi
