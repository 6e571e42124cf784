#!/usr/bin/env bash
# ./run.sh test | ./run.sh start [ID]
# Starts what is not running yet, on this machine: MariaDB with the schema loaded, the FTP server
# that stands in for the sponsor's file server, and Xvfb; then builds and runs the tests, or the
# window (a new template, or the stored template ID). Ports, prefix and login: src/App.config.
set -eu
cd "$(dirname "$0")"
conf() { grep -o "$1[^\";]*" src/App.config | head -1 | sed 's/.*[=:"]//'; }
prefix=$(conf 'SponsorPrefix" value="')
ftp_port=$(conf 'ServerAddress" value="')
db_port=$(conf 'Port=')
db_user=$(conf 'User ID=')
db_pass=$(conf 'Password=')
run=$PWD/.run
mkdir -p "$run/ftp/${prefix^^}/TEMPLATES"
listening() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
wait_for() { for _ in $(seq 60); do listening "$1" && return; sleep 1; done; echo "port $1 did not open" >&2; exit 1; }

if ! listening "$db_port"; then
  [ -d "$run/db/mysql" ] || mariadb-install-db --no-defaults --datadir="$run/db" --user=root >"$run/db.log"
  mariadbd --no-defaults --datadir="$run/db" --socket="$run/db.sock" --port="$db_port" \
    --bind-address=127.0.0.1 --skip-name-resolve --user=root >>"$run/db.log" 2>&1 &
  wait_for "$db_port"
fi
sql() { mariadb --socket="$run/db.sock" -u root "$@"; }
sponsor=welsavik_${prefix}_sponsor
sql -e "CREATE DATABASE IF NOT EXISTS welsavik_shared; CREATE DATABASE IF NOT EXISTS $sponsor;
  CREATE USER IF NOT EXISTS '$db_user'@'127.0.0.1' IDENTIFIED BY '$db_pass';
  GRANT ALL ON welsavik_shared.* TO '$db_user'@'127.0.0.1'; GRANT ALL ON $sponsor.* TO '$db_user'@'127.0.0.1';"
sql welsavik_shared <src/Schema/welsavik_shared.sql
sql "$sponsor" <src/Schema/welsavik_sponsor.sql

if ! listening "$ftp_port"; then
  /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p "$ftp_port" -w -d "$run/ftp" >"$run/ftp.log" 2>&1 &
  wait_for "$ftp_port"
fi

export DISPLAY=${DISPLAY:-:99}
if ! xdpyinfo >/dev/null 2>&1; then
  Xvfb "$DISPLAY" -screen 0 1280x800x24 >"$run/xvfb.log" 2>&1 &
  for _ in $(seq 30); do xdpyinfo >/dev/null 2>&1 && break; sleep 1; done
  xdpyinfo >/dev/null 2>&1 || { echo "display $DISPLAY did not open" >&2; exit 1; }
fi

case "${1:-}" in
  test)
    dotnet build tests/TELSAREXOnlineForms.Tests.vbproj
    mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
      tests/bin/Debug/net48/TELSAREXOnlineForms.Tests.dll ;;
  start)
    dotnet build src/TELSAREXOnlineForms.vbproj
    exec mono src/bin/Debug/net48/TELSAREXOnlineForms.exe "${@:2}" ;;
  *) echo "usage: ./run.sh test | ./run.sh start [ID]" >&2; exit 2 ;;
esac
