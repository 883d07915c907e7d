#!/usr/bin/env bash
# CadGer: `./cadger.sh test` builds and runs the tests; `./cadger.sh start [/DATASOURCE/STATION/USER/LEVEL]`
# builds and starts the program. Each installs what it lacks (Mono, PostgreSQL, Xvfb, the X calculator)
# and starts PostgreSQL on 127.0.0.1 with the databases made from db/schema.sql.
set -euo pipefail
cd "$(dirname "$0")"
export LANG=pt_BR.UTF-8 MONO_IOMAP=all DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1

install_missing() {
  local need=()
  command -v mono >/dev/null || need+=(mono-complete)
  command -v xvfb-run >/dev/null || need+=(xvfb xauth)
  command -v pg_ctlcluster >/dev/null || need+=(postgresql)
  command -v xcalc >/dev/null || need+=(x11-apps)
  if [ ${#need[@]} -gt 0 ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
  fi
}

# Starts PostgreSQL and makes database $1 (user cadger) from db/schema.sql when it is missing.
start_db() {
  local ver; ver=$(ls /usr/lib/postgresql | sort -n | tail -1)
  pg_lsclusters -h | grep -q "^$ver main" || pg_createcluster "$ver" main >/dev/null
  pg_ctlcluster "$ver" main start 2>/dev/null || true
  until su postgres -c "pg_isready -q -h 127.0.0.1"; do sleep 1; done
  su postgres -c "psql -qtAc \"SELECT 1 FROM pg_roles WHERE rolname='cadger'\"" | grep -q 1 ||
    su postgres -c "psql -qc \"CREATE ROLE cadger LOGIN PASSWORD 'cadger'\""
  if [ "${2:-}" = fresh ]; then su postgres -c "dropdb --if-exists $1"; fi
  if ! su postgres -c "psql -lqt" | cut -d'|' -f1 | grep -qw "$1"; then
    su postgres -c "createdb -O cadger $1"
    PGPASSWORD=cadger psql -q -h 127.0.0.1 -U cadger -d "$1" -v ON_ERROR_STOP=1 -f db/schema.sql
  fi
}

# The calculator stand-in (calc.exe, which the toolbar starts), built and put on the path.
calculator() {
  dotnet build stubs/calc/calc.vbproj -c Release -v q -nologo
  export PATH="$PWD/stubs/calc/bin/Release/net48:$PATH"
}

with_display() {
  if [ -n "${DISPLAY:-}" ]; then "$@"; else xvfb-run -a -s "-screen 0 1280x1024x24" "$@"; fi
}

case "${1:-}" in
  test)
    install_missing
    start_db cadger_teste fresh
    calculator
    dotnet build tests/CadGer.Tests/CadGer.Tests.vbproj -c Release -v q -nologo
    runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net452 | head -1)
    cd tests/CadGer.Tests/bin/Release/net48
    # The test assembly is named without a path: Main then finds no data source on its command line.
    with_display mono "$runner/xunit.console.exe" CadGer.Tests.dll -parallel none
    ;;
  start)
    install_missing
    start_db cadger
    calculator
    dotnet build src/CadGer.vbproj -c Release -v q -nologo
    shift
    with_display mono src/bin/Release/net48/CadGer.exe "$@"
    ;;
  *) echo "usage: $0 test | start [/DATASOURCE/STATION/USER/LEVEL]"; exit 2 ;;
esac
