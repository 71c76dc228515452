#!/usr/bin/env bash
# Creates the EturanKanri database on this machine's PostgreSQL (Debian's package), the stand-in
# for the program's SQL Server databases (see db/01_compat.sql .. db/03_seed.sql).
#   db/setup.sh           start PostgreSQL if needed; create role and database if absent and
#                         load the scripts; quick when all is there already. A database that
#                         was loaded from other versions of the scripts is built again.
#   db/setup.sh --reset   drop the database and create it again from the scripts.
# PGDATABASE names another database than eturankanri (for a test run of its own).
# Role and password are the ones src/kyuufu.ini names ([DB] User, Password): eturan / eturan.
# Runs as root (CI), as postgres, or as a user who may sudo to postgres.
set -euo pipefail
cd "$(dirname "$0")"

DB=${PGDATABASE:-eturankanri}   # the ADODB stand-in reads PGDATABASE too
ROLE=eturan
PASSWORD=eturan
PORT=5432
SCRIPTS=(01_compat.sql 02_schema.sql 03_seed.sql)
# The scripts are UTF-8 whatever the locale of the shell that runs this.
export PGCLIENTENCODING=UTF8

reset=0
case "${1:-}" in
  --reset) reset=1 ;;
  "") ;;
  *) echo "usage: $0 [--reset]" >&2; exit 2 ;;
esac

as_postgres() {
  if [ "$(id -un)" = postgres ]; then "$@"
  elif [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"
  else sudo -n -u postgres -- "$@"
  fi
}

if ! command -v pg_lsclusters >/dev/null; then
  echo "PostgreSQL is not installed (apt-get install postgresql)" >&2
  exit 1
fi

# The cluster: create one if there is none, start it if it is down.
cluster=$(pg_lsclusters -h | awk -v p="$PORT" '$3 == p { print $1 " " $2 " " $4; exit }')
if [ -z "$cluster" ]; then
  cluster=$(pg_lsclusters -h | awk '{ print $1 " " $2 " " $4; exit }')
fi
if [ -z "$cluster" ]; then
  ver=$(ls /usr/lib/postgresql | sort -V | tail -1)
  pg_createcluster --port="$PORT" --locale=C.UTF-8 "$ver" main >/dev/null
  cluster="$ver main down"
fi
read -r ver name status <<<"$cluster"
if [ "$status" != online ]; then
  # In a fresh container nothing has made the socket directory yet.
  if [ ! -d /var/run/postgresql ] && [ "$(id -u)" = 0 ]; then
    install -d -o postgres -g postgres -m 2775 /var/run/postgresql
  fi
  pg_ctlcluster "$ver" "$name" start
fi
port=$(pg_lsclusters -h | awk -v v="$ver" -v n="$name" '$1 == v && $2 == n { print $3 }')

psql_admin() { as_postgres psql -X -q -v ON_ERROR_STOP=1 -p "$port" "$@"; }

for i in $(seq 1 30); do
  if as_postgres pg_isready -q -p "$port"; then break; fi
  sleep 1
done

sum=$(cat "${SCRIPTS[@]}" | md5sum | cut -d' ' -f1)

if [ "$reset" = 1 ]; then
  psql_admin -d postgres -c "DROP DATABASE IF EXISTS $DB WITH (FORCE);"
fi

# Quick path: the database exists and was loaded from these very scripts. A database loaded
# from other (older) scripts is built again, as --reset does.
exists=$(psql_admin -d postgres -tA -c "SELECT 1 FROM pg_database WHERE datname = '$DB';")
loaded=$(psql_admin -d postgres -tA -c "SELECT shobj_description(oid, 'pg_database') FROM pg_database WHERE datname = '$DB';")
if [ -n "$exists" ] && [ "$loaded" = "$sum" ]; then
  exit 0
fi
if [ -n "$exists" ]; then
  psql_admin -d postgres -c "DROP DATABASE $DB WITH (FORCE);"
fi

psql_admin -d postgres <<SQL
SET client_min_messages = warning;
DO \$\$ BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = '$ROLE') THEN
    CREATE ROLE $ROLE LOGIN PASSWORD '$PASSWORD';
  END IF;
END \$\$;
SQL
if [ -z "$(psql_admin -d postgres -tA -c "SELECT 1 FROM pg_database WHERE datname = '$DB';")" ]; then
  psql_admin -d postgres -c "CREATE DATABASE $DB OWNER $ROLE ENCODING 'UTF8' TEMPLATE template0;"
fi

# The scripts run as the owner role, so the program's login owns every object.
for f in "${SCRIPTS[@]}"; do
  as_postgres env PGCLIENTENCODING=UTF8 PGOPTIONS="-c role=$ROLE -c client_min_messages=warning" \
    psql -X -q -v ON_ERROR_STOP=1 -p "$port" -d "$DB" -f - <"$f" >/dev/null
done
psql_admin -d postgres -c "COMMENT ON DATABASE $DB IS '$sum';"
echo "database $DB ready on port $port (role $ROLE)"
