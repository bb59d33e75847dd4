#!/usr/bin/env bash
# Builds, tests and starts the program and the stand-ins it needs (see README.md).
#   ./run.sh test      build everything, run all tests against fresh stand-ins
#   ./run.sh ui        start the stand-ins (if not running) and the Windows Forms program
#   ./run.sh service   start the stand-ins (if not running) and the report service under mono-service
#   ./run.sh stop      stop the report service and the stand-ins
set -u
cd "$(dirname "$0")"
ROOT=$(pwd)
export LANG=en_US.UTF-8 MONO_IOMAP=all
# The forms are laid out for Microsoft Sans Serif: fonts.conf maps it to a font of the same widths.
export FONTCONFIG_FILE=$ROOT/fonts.conf
DATA=${KEEPERCARE_DATA:-$ROOT/.data}
SQL_PORT=${KEEPERCARE_SQL_PORT:-11433}
MAIL_PORT=18081
MAIL_BACKUP_PORT=18082
MACHINE_PORT=15000
XUNIT=$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe

build() {
  dotnet build PRIDALINKeeperCare.sln -nologo -v q -clp:ErrorsOnly || exit 1
}

listening() { (echo > /dev/tcp/127.0.0.1/$1) 2>/dev/null; }

wait_port() {
  for _ in $(seq 1 150); do listening "$1" && return 0; sleep 0.2; done
  echo "nothing listens on port $1" >&2; return 1
}

# start NAME PORT ARGS...: runs a stand-in's built dll in the background, unless its port is taken
start() {
  local name=$1 port=$2; shift 2
  listening "$port" && return 0
  mkdir -p "$DATA"
  nohup dotnet "stubs/$name/bin/Debug/net10.0/$name.dll" "$@" > "$DATA/$name-$port.out" 2>&1 &
  echo $! > "$DATA/$name-$port.pid"
  wait_port "$port"
}

stop() {
  [ -f "$DATA/ReportService.lock" ] && kill "$(cat "$DATA/ReportService.lock")" 2>/dev/null
  for f in "$DATA"/*.pid; do [ -f "$f" ] && kill "$(cat "$f")" 2>/dev/null; rm -f "$f"; done
  return 0
}

standins() {
  start SqlServer "$SQL_PORT" --port "$SQL_PORT" --db "$DATA/PRIDALIN.db" --schema PRIDALIN.KeeperCare.Domain/database/PRIDALIN.sql
  start EmailService "$MAIL_PORT" --port "$MAIL_PORT" --dir "$DATA/mail"
  start EmailService "$MAIL_BACKUP_PORT" --port "$MAIL_BACKUP_PORT" --dir "$DATA/mail-backup"
  start VendingMachine "$MACHINE_PORT" --port "$MACHINE_PORT" --log "$DATA/machine.log"
}

# runs one test assembly under Mono and adds its totals to PASSED/FAILED
PASSED=0; FAILED=0
run_tests() {
  local dll=$1 xml=$DATA/$(basename "$1" .dll).xml rc; shift
  rm -f "$xml"
  # Mono can hang in its shutdown, before or after the runner has written its results: each run has a limit.
  # Where the limit ends the first run before its results are written, the assembly runs once more, and only that run counts.
  "$@" timeout -k 10 300 mono "$XUNIT" "$dll" -parallel none -noshadow -xml "$xml"; rc=$?
  if [ ! -f "$xml" ] && { [ $rc -eq 124 ] || [ $rc -eq 137 ]; }; then
    echo "$(basename "$dll"): the limit ended its runner before it wrote its results; running it once more" >&2
    "$@" timeout -k 10 300 mono "$XUNIT" "$dll" -parallel none -noshadow -xml "$xml"
  fi
  if [ -f "$xml" ]; then
    PASSED=$((PASSED + $(grep -o 'passed="[0-9]*"' "$xml" | head -1 | tr -dc 0-9)))
    FAILED=$((FAILED + $(grep -o 'failed="[0-9]*"' "$xml" | head -1 | tr -dc 0-9) + $(grep -o 'errors="[0-9]*"' "$xml" | head -1 | tr -dc 0-9)))
  else
    FAILED=$((FAILED + 1))
  fi
}

case "${1:-}" in
  test)
    build
    DATA=$(mktemp -d)
    export KEEPERCARE_DATA=$DATA KEEPERCARE_MAIL_DIR=$DATA/mail
    trap stop EXIT
    standins || exit 1
    run_tests tests/CSharpTests/bin/Debug/net48/PRIDALIN.KeeperCare.CSharpTests.dll
    run_tests tests/VBTests/bin/Debug/net48/PRIDALIN.KeeperCare.VBTests.dll xvfb-run -a
    echo "$PASSED passed, $FAILED failed"
    [ "$FAILED" -eq 0 ] && [ "$PASSED" -gt 0 ]
    ;;
  ui)
    build; standins || exit 1
    cd PRIDALIN.KeeperCare.UI.Windows/src/bin/Debug/net48 || exit 1
    if [ -n "${DISPLAY:-}" ]; then mono PRIDALIN.KeeperCare.UI.Windows.exe; else xvfb-run -a mono PRIDALIN.KeeperCare.UI.Windows.exe; fi
    ;;
  service)
    build; standins || exit 1
    cd PRIDALIN.KeeperCare.UI.Windows.ReportService/src/bin/Debug/net48 || exit 1
    mono-service -l:"$DATA/ReportService.lock" ReportService.exe
    echo "ReportService started; its log: $(pwd)/logs/ReportService.log"
    ;;
  stop) stop ;;
  *) sed -n 2,7p "$0"; exit 2 ;;
esac
