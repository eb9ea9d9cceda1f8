#!/usr/bin/env bash
# Stands in for the SQL Server that the program connects to: starts PostgreSQL on this machine (Debian's
# postgresql), makes the login role named in src/ConnectionString.Txt (a member of pg_signal_backend, so that
# the tests' Drop Database With (Force) may end an autovacuum worker too) and, where it is missing, the database
# named there (IntactPayRoll_v1) from stubs/tsql-compat.sql and src/IntactPayRoll_v1.sql. It also keeps
# <database>_template, a copy of the two scripts' result that the tests clone for a fresh database (remade
# when the scripts change). Run as root; running it again changes nothing else.
set -euo pipefail
root="$(cd "$(dirname "$0")/.." && pwd)"
exec 9>/tmp/brirato-start-database.lock
flock 9

cs="$(head -n 1 "$root/src/ConnectionString.Txt" | tr -d '\r')"
field() { printf '%s\n' "$cs" | tr ';' '\n' | sed -n "s/^[[:space:]]*$1[[:space:]]*=[[:space:]]*//Ip" | head -n 1; }
user="$(field 'User ID')"; pass="$(field 'Password')"; db="$(field 'Initial Catalog')"
scripts=("$root/stubs/tsql-compat.sql" "$root/src/IntactPayRoll_v1.sql")

# The cluster: Debian makes one when postgresql is installed; make one where there is none.
if [ -z "$(pg_lsclusters -h)" ]; then
    pg_createcluster "$(ls /usr/lib/postgresql | sort -V | tail -n 1)" main
fi
line="$(pg_lsclusters -h | awk '$2 == "main"' | head -n 1)"
[ -n "$line" ] || line="$(pg_lsclusters -h | head -n 1)"
read -r ver cluster port status _ <<< "$line"
# The server is started without the lock's descriptor, which it would hold for as long as it runs.
if [ "$status" != online ]; then pg_ctlcluster "$ver" "$cluster" start 9>&-; fi
for _ in $(seq 30); do pg_isready -q -h localhost -p "$port" && break; sleep 1; done

su_psql() { PGOPTIONS='-c client_min_messages=warning' runuser -u postgres -- psql -X -q -v ON_ERROR_STOP=1 -p "$port" -d postgres "$@"; }
as_role() { PGPASSWORD="$pass" psql -X -q -v ON_ERROR_STOP=1 -h localhost -p "$port" -U "$user" "$@"; }
exists() { [ "$(su_psql -Atc "SELECT count(*) FROM pg_database WHERE datname = '$1'")" = 1 ]; }

su_psql -c "DO \$\$BEGIN
    IF NOT EXISTS (SELECT FROM pg_roles WHERE rolname = '$user') THEN CREATE ROLE \"$user\"; END IF;
    ALTER ROLE \"$user\" LOGIN CREATEDB PASSWORD '$pass';
    GRANT pg_signal_backend TO \"$user\";
END\$\$"

sum="$(cat "${scripts[@]}" | sha1sum | cut -c1-40)"
tmpl="${db}_template"
if ! exists "$tmpl" || [ "$(su_psql -Atc "SELECT shobj_description(oid, 'pg_database') FROM pg_database WHERE datname = '$tmpl'")" != "$sum" ]; then
    su_psql -c "DROP DATABASE IF EXISTS \"$tmpl\" WITH (FORCE)"
    su_psql -c "CREATE DATABASE \"$tmpl\" OWNER \"$user\" TEMPLATE template0 ENCODING 'UTF8'"
    if ! as_role -d "$tmpl" -f "${scripts[0]}" -f "${scripts[1]}" >/dev/null; then
        su_psql -c "DROP DATABASE \"$tmpl\""
        exit 1
    fi
    su_psql -c "COMMENT ON DATABASE \"$tmpl\" IS '$sum'"
fi
if ! exists "$db"; then
    su_psql -c "CREATE DATABASE \"$db\" OWNER \"$user\" TEMPLATE \"$tmpl\""
fi
echo "PostgreSQL $ver/$cluster on port $port: database $db ready for $user"
