#!/usr/bin/env bash
# ./build.sh test   installs what is missing, creates the test database, builds and runs the tests
# ./build.sh start  the same set-up on the sample database, then starts AlbeVik under Mono
set -euo pipefail
cd "$(dirname "$0")"
mode=${1:-test}

# What the build, the program and the tests need from Debian.
need=()
command -v mono >/dev/null || need+=(mono-complete)
dpkg -s libgdiplus >/dev/null 2>&1 || need+=(libgdiplus)
command -v xvfb-run >/dev/null || need+=(xvfb xauth)
[[ -n $(ls /usr/lib/postgresql/*/bin/postgres 2>/dev/null) ]] || need+=(postgresql)
if ((${#need[@]})); then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
fi

# The stand-in database: PostgreSQL on this machine, role albevik.
pg_lsclusters -h | grep -q . || pg_createcluster "$(ls /usr/lib/postgresql | sort -V | tail -n 1)" main >/dev/null
read -r pgver pgname pgport pgstatus _ pgdata _ < <(pg_lsclusters -h | head -n 1)
if [[ $pgstatus != online* ]]; then
  # A machine restored from a copy may keep the lock files of a server that no longer runs.
  rm -f "/var/run/postgresql/.s.PGSQL.$pgport.lock" "$pgdata/postmaster.pid"
  pg_ctlcluster "$pgver" "$pgname" start
fi
psql_su() { PGOPTIONS="-c client_min_messages=warning" runuser -u postgres -- psql -q -v ON_ERROR_STOP=1 "$@"; }
psql_su <<'SQL'
DO $$BEGIN
  IF NOT EXISTS (SELECT FROM pg_roles WHERE rolname = 'albevik') THEN
    CREATE ROLE albevik LOGIN PASSWORD 'albevik';
  END IF;
END$$;
SQL
createdb() { # name, then the scripts to load into it
  local db=$1; shift
  psql_su -c "CREATE DATABASE $db OWNER albevik"
  for f in "$@"; do PGPASSWORD=albevik psql -q -v ON_ERROR_STOP=1 -h localhost -U albevik -d "$db" -f "$f"; done
}

case $mode in
  test)
    psql_su -c "DROP DATABASE IF EXISTS albevik_test"
    createdb albevik_test stubs/db/schema.sql
    dotnet build tests/AlbeVik.Tests -c Release -nologo -v q
    runner=$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48" -name xunit.console.exe)
    cd tests/AlbeVik.Tests/bin/Release/net48
    set +e
    MONO_IOMAP=all xvfb-run -a mono "$runner" AlbeVik.Tests.dll -noshadow -parallel none -xml results.xml
    rc=$?
    set -e
    # The closing line CI reads: N passed, N failed.
    total=$(grep -o 'total="[0-9]*"' results.xml | head -n 1 | tr -dc 0-9)
    failed=$(grep -o 'failed="[0-9]*"' results.xml | head -n 1 | tr -dc 0-9)
    echo "$((total - failed)) passed, $failed failed"
    exit $rc
    ;;
  start)
    psql_su -tAc "SELECT 1 FROM pg_database WHERE datname = 'albevik'" | grep -q 1 ||
      createdb albevik stubs/db/schema.sql stubs/db/sample.sql
    dotnet build src/AlbeVik.vbproj -c Release -nologo -v q
    cd src/bin/Release/net48
    if [[ -n ${DISPLAY:-} ]]; then MONO_IOMAP=all exec mono AlbeVik.exe; fi
    MONO_IOMAP=all exec xvfb-run -a mono AlbeVik.exe
    ;;
  *) echo "usage: $0 test|start" >&2; exit 2 ;;
esac
