#!/bin/bash
# Crea (se mancano) il ruolo e i database di SytaVan su PostgreSQL, leggendo src/SytaVan.cfg.
# Uso: bash scripts/dbsetup.sh [file.cfg]
# Idempotente: un database gia' presente non viene ricaricato. Va eseguito come root (o postgres).
set -euo pipefail

DIR="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
CFG="${1:-$DIR/src/SytaVan.cfg}"
SQLAP="$DIR/src/SytaVanAp.sql"
SQLAZ="$DIR/src/SytaVanAzienda.sql"

cfg() {
  local v
  v="$(grep -E "^[[:space:]]*$1[[:space:]]*=" "$CFG" | tail -n 1 | cut -d= -f2- | tr -d '\r' | sed -e 's/^[[:space:]]*//' -e 's/[[:space:]]*$//')" || true
  if [ -z "$v" ]; then v="$2"; fi
  printf '%s' "$v"
}

[ -f "$CFG" ] || { echo "dbsetup: $CFG mancante" >&2; exit 1; }
HOST="$(cfg DbServer 127.0.0.1)"
PORT="$(cfg DbPort 5432)"
DBUSER="$(cfg DbUser sytavan)"
DBPWD="$(cfg DbPassword sytavan)"
DBAP="$(cfg DbAdmin sytavanap)"

aspg() (
  cd /
  if [ "$(id -u)" = "0" ]; then
    runuser -u postgres -- "$@"
  elif [ "$(id -un)" = "postgres" ]; then
    "$@"
  else
    sudo -u postgres "$@"
  fi
)

# Cluster: l'ultima versione installata, cluster "main"
VER="$(ls /usr/lib/postgresql 2>/dev/null | sort -V | tail -n 1)"
[ -n "$VER" ] || { echo "dbsetup: PostgreSQL non installato" >&2; exit 1; }
if ! pg_lsclusters -h 2>/dev/null | awk -v v="$VER" '$1==v && $2=="main"' | grep -q .; then
  pg_createcluster "$VER" main
fi
CLPORT="$(pg_lsclusters -h | awk -v v="$VER" '$1==v && $2=="main" {print $3}')"
if [ "$CLPORT" != "$PORT" ]; then
  echo "dbsetup: il cluster $VER/main usa la porta $CLPORT, SytaVan.cfg dice $PORT" >&2
  exit 1
fi
if ! pg_lsclusters -h | awk -v v="$VER" '$1==v && $2=="main" {print $4}' | grep -q online; then
  pg_ctlcluster "$VER" main start
fi
for i in $(seq 1 30); do
  if pg_isready -q -h "$HOST" -p "$PORT"; then break; fi
  sleep 1
done
pg_isready -q -h "$HOST" -p "$PORT" || { echo "dbsetup: PostgreSQL non risponde su $HOST:$PORT" >&2; exit 1; }

psqlpg() { aspg psql -X -q -v ON_ERROR_STOP=1 -p "$PORT" "$@"; }
psqlus() { PGPASSWORD="$DBPWD" psql -X -q -v ON_ERROR_STOP=1 -h "$HOST" -p "$PORT" -U "$DBUSER" "$@"; }

# Ruolo
if [ "$(psqlpg -d postgres -At -v u="$DBUSER" <<'SQL'
SELECT count(*) FROM pg_roles WHERE rolname = :'u';
SQL
)" = "0" ]; then
  psqlpg -d postgres -v u="$DBUSER" -v p="$DBPWD" <<'SQL'
CREATE ROLE :"u" LOGIN PASSWORD :'p';
SQL
  echo "dbsetup: creato il ruolo $DBUSER"
fi

# Crea il database $1 se manca e vi carica il file $2 (tutto o niente)
creadb() {
  local db="$1" sql="$2"
  if [ "$(psqlpg -d postgres -At -v d="$db" <<'SQL'
SELECT count(*) FROM pg_database WHERE datname = :'d';
SQL
)" != "0" ]; then
    return 0
  fi
  psqlpg -d postgres -v d="$db" -v u="$DBUSER" <<'SQL'
CREATE DATABASE :"d" OWNER :"u" ENCODING 'UTF8' TEMPLATE template0;
SQL
  if ! psqlus -d "$db" -1 -f "$sql"; then
    psqlpg -d postgres -v d="$db" <<'SQL'
DROP DATABASE :"d";
SQL
    echo "dbsetup: caricamento di $sql in $db fallito" >&2
    exit 1
  fi
  echo "dbsetup: creato il database $db"
}

creadb "$DBAP" "$SQLAP"

# Un database per ogni azienda dell'elenco AZIENDE
for az in $(psqlus -d "$DBAP" -At -c "SELECT azcodaz FROM aziende ORDER BY azcodaz"); do
  if ! [[ "$az" =~ ^[A-Za-z0-9_]+$ ]]; then
    echo "dbsetup: codice azienda non valido: $az" >&2
    continue
  fi
  creadb "$az" "$SQLAZ"
done
