#!/usr/bin/env bash
# Builds the solution and runs it under Mono (see README.md):
#   ./run.sh test                      build, start MariaDB and the SQL Server stand-in, run all tests
#   ./run.sh lanleria                  start Lanleria with the simulated reader
#   ./run.sh example [PROVIDER CONNECTION-STRING SQL]   run the GardeNix example
set -euo pipefail
cd "$(dirname "$0")"
here=$PWD
export MONO_IOMAP=all
export DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1

install_packages() {
  local packages="iproute2 mono-complete libgdiplus xvfb xdotool mariadb-server unixodbc odbc-mariadb"
  if ! dpkg -s $packages >/dev/null 2>&1; then
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q $packages
  fi
}

build() {
  dotnet build Lanleria.slnx -c Release -v q -nologo
}

# Runs a program on the display, or on an Xvfb of its own where there is none.
on_display() {
  if [ -n "${DISPLAY:-}" ]; then "$@"; return; fi
  local n=90 status=0
  while [ -e "/tmp/.X$n-lock" ] || [ -e "/tmp/.X11-unix/X$n" ]; do n=$((n + 1)); done
  Xvfb ":$n" -screen 0 1280x1024x24 -nolisten tcp >"/tmp/xvfb-$n.log" 2>&1 &
  local xvfb=$!
  for _ in $(seq 100); do DISPLAY=":$n" xdotool getdisplaygeometry >/dev/null 2>&1 && break; sleep 0.1; done
  DISPLAY=":$n" "$@" || status=$?
  kill "$xvfb" 2>/dev/null || true
  wait "$xvfb" 2>/dev/null || true
  return "$status"
}

start_mariadb() {
  if ! mariadb-admin ping >/dev/null 2>&1; then
    mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
    (mariadbd --user=mysql >/tmp/gardenix-mariadb.log 2>&1 &)
    for _ in $(seq 60); do mariadb-admin ping >/dev/null 2>&1 && break; sleep 1; done
  fi
  mariadb -e "CREATE DATABASE IF NOT EXISTS gardenix_test;
    CREATE USER IF NOT EXISTS 'gardenix'@'localhost' IDENTIFIED BY 'gardenix-test';
    GRANT ALL ON gardenix_test.* TO 'gardenix'@'localhost';"
}

# The tests run in a network namespace of their own, so that every connection they make, and
# StatusSnoop's listener on "this machine's addresses", stays on its loopback; MariaDB is
# reached through its socket file.
run_tests() {
  ip link set lo up
  local port=${SQLSERVER_STANDIN_PORT:-14330}
  local mariadb="Driver={MariaDB Unicode};Server=localhost;Socket=/run/mysqld/mysqld.sock;"
  MARIADB_ODBC=$mariadb mono stubs/SqlServerStandIn/bin/Release/net48/SqlServerStandIn.exe "$port" >/tmp/sqlserver-standin.log 2>&1 &
  local standin=$!
  for _ in $(seq 100); do grep -q listening /tmp/sqlserver-standin.log 2>/dev/null && break; sleep 0.1; done
  trap "kill $standin 2>/dev/null || true" EXIT
  export GARDENIX_SQLSERVER="Server=127.0.0.1,$port;Database=gardenix_test;User Id=gardenix;Password=gardenix-test"
  export GARDENIX_ODBC="${mariadb}Database=gardenix_test;User=gardenix;Password=gardenix-test;"
  # Saved settings of the program under test go to a home of their own.
  HOME=$(mktemp -d)
  export HOME
  cd tests/bin/Release/net48
  local status=0
  on_display mono xunit.console.exe Tests.dll -parallel none -noappdomain -nologo 2>&1 | grep -v '^ALSA lib' | tee /tmp/gardenix-tests.log || status=$?
  local summary
  summary=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' /tmp/gardenix-tests.log | tail -1)
  if [ -z "$summary" ]; then echo "tests: no summary"; return 1; fi
  set -- $(echo "$summary" | tr -dc '0-9 ')
  echo "tests: $(($1 - $2 - $3 - $4)) passed, $(($2 + $3)) failed, $4 skipped"
  [ "$status" -eq 0 ] && [ "$(($2 + $3))" -eq 0 ]
}

command=${1:-}
[ $# -gt 0 ] && shift
case "$command" in
  test) install_packages; build; start_mariadb; unshare --net bash "$here/run.sh" tests-in-namespace ;;
  tests-in-namespace) run_tests ;;
  lanleria)
    install_packages; build
    # The simulated reader: a tag file (see README.md) and the port it answers on (unset: any).
    export NORTHERNAPEX_TAG=${NORTHERNAPEX_TAG:-/tmp/lanleria-tag.txt}
    export MONO_TRACE_LISTENER=${MONO_TRACE_LISTENER:-Console.Out}
    cd Lanleria/src/bin/Release/net48 && on_display mono Lanleria.exe ;;
  example)
    install_packages; build
    cd examples/GardeNixExample/bin/Release/net48 && on_display mono GardeNixExample.exe "$@" ;;
  *) sed -n '2,5p' "$here/run.sh"; exit 2 ;;
esac
