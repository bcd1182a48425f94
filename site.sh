#!/usr/bin/env bash
# The project's two commands (see README.md):
#   bash site.sh test   builds, starts PostgreSQL and the site, runs the tests, empties the tables,
#                       stops what it started
#   bash site.sh start  the same with the stub master data loaded instead of the tests; leaves it running
set -euo pipefail
cd "$(dirname "$0")"
root=$PWD
mode=${1:?usage: bash site.sh test|start}
mkdir -p run
export PGPASSWORD=bloodbank

cluster=$(pg_lsclusters -h | awk 'NR==1 {print $1" "$2" "$4}')
read -r pgver pgname pgstate <<<"$cluster"
[ "$pgstate" = online ] || pg_ctlcluster "$pgver" "$pgname" start
as_postgres() { runuser -u postgres -- psql -v ON_ERROR_STOP=1 -qtAc "$1"; }
[ -n "$(as_postgres "SELECT 1 FROM pg_roles WHERE rolname = 'bloodbank'")" ] ||
    as_postgres "CREATE ROLE bloodbank LOGIN PASSWORD 'bloodbank'"
[ -n "$(as_postgres "SELECT 1 FROM pg_database WHERE datname = 'bloodbank'")" ] ||
    as_postgres "CREATE DATABASE bloodbank OWNER bloodbank"
sql() { psql -h 127.0.0.1 -U bloodbank -d bloodbank -v ON_ERROR_STOP=1 -q "$@"; }
sql -f db/schema.sql
[ "$mode" = start ] && sql -f stubs/master-data.sql

dotnet build src/App.vbproj -nologo -v q
fastcgi-mono-server4 /applications=/:"$root/src/" /socket=tcp:127.0.0.1:9000 >run/fastcgi.log 2>&1 &
echo $! >run/fastcgi.pid
nginx -p "$root/" -c host/nginx.conf
page=http://127.0.0.1:8080/BloodBank/BloodBankParameterSetting.aspx
for _ in $(seq 60); do curl -fs -o /dev/null "$page" && break; sleep 1; done

if [ "$mode" = start ]; then
    echo "Open http://127.0.0.1:8080/Home.htm"
    exit 0
fi
status=0
dotnet test tests/Tests.vbproj -nologo || status=$?
# Leave the tables empty, so that the start command after this loads the stand-in's rows.
sql -c "TRUNCATE hospital, outlet, op_counter, patient_type, bleeding_type, hospital_settings, bb_parameter, bb_hospital_outlet" ||
    echo "site.sh: could not empty the tables" >&2
nginx -p "$root/" -c host/nginx.conf -s stop
kill "$(cat run/fastcgi.pid)" || true
[ "$pgstate" = online ] || pg_ctlcluster "$pgver" "$pgname" stop
exit $status
