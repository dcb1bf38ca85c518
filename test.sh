#!/usr/bin/env bash
# Builds every project and runs every test: the one command of README.md and .ci/run.
# On a new machine it first installs what is missing and starts PostgreSQL.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all

# Tools: Mono runs the net48 parts, Xvfb gives Windows Forms a display.
missing=()
command -v mono >/dev/null || missing+=(mono-devel)
command -v xvfb-run >/dev/null || missing+=(xvfb xauth)
if [ ${#missing[@]} -gt 0 ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${missing[@]}" >/dev/null
fi

# PostgreSQL: the server behind the SQL Server stand-in, with a login role for this user.
pg_ctlcluster 15 main start 2>/dev/null || true
until pg_isready -q; do sleep 1; done
me=$(id -un)
su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname='$me'\"" | grep -q 1 \
  || su postgres -c "psql -qc 'CREATE ROLE \"$me\" LOGIN SUPERUSER'"
# The SQL Server stand-in's master database and 001's databases (tests, example), made anew from their SQL.
for db in master dal_test dal_example; do
  psql -qd postgres -c "SET client_min_messages = warning" -c "DROP DATABASE IF EXISTS $db WITH (FORCE)" -c "CREATE DATABASE $db"
done
psql -qd master -v ON_ERROR_STOP=1 -f stubs/SqlClient/master.sql
for db in dal_test dal_example; do
  cat 001_DataAccessLayer/sql/*.sql | psql -qd $db -v ON_ERROR_STOP=1
done

dotnet build Enterprise.sln -nologo -v q
status=0
log=$(mktemp)
for p in tests/*.Tests/*.csproj; do
  dotnet test "$p" --no-build -nologo -v q | tee -a "$log" || status=1
done
for d in tests/*.Tests/bin/Debug/net48/*.Tests.dll; do
  timeout 1200 xvfb-run -a mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe "$d" -parallel none | tee -a "$log" || status=1
done
# One closing line over both runners.
passed=$(grep -oE 'Passed: +[0-9]+' "$log" | awk '{s+=$2} END {print s+0}')
failed=$(grep -oE 'Failed: +[0-9]+' "$log" | awk '{s+=$2} END {print s+0}')
total=$(grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+' "$log" | awk -F'[:,]' '{t+=$2; e+=$4; f+=$6} END {print t-e-f+0}')
echo "$((passed + total)) passed, $failed failed"
exit $status
