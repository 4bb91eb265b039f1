#!/bin/bash
# 開発・実行用データベース（PostgreSQL, localhost:5434, SEIKYU_SOLNERA）の作成・起動・読込
#   初回はクラスタを作成（ロール postgres / solnera_kosodate、ループバックは trust 認証）し、
#   データベースが空なら 請求ソフト/db/schema.sql と seed.sql を読み込む（ファイルがあれば）。
# 使い方: scripts/db.sh [start|reset|stop]   reset = データベースを作り直して読み込み直す
set -e
ROOT=$(cd "$(dirname "$0")/.." && pwd)
PORT=5434
DB=SEIKYU_SOLNERA
PGBIN=${PGBIN:-$(ls -d /usr/lib/postgresql/*/bin 2>/dev/null | sort -V | tail -1)}
if [ "$(id -u)" = 0 ]; then
  PGDATA=${SEIKYU_PGDATA:-/var/lib/postgresql/seikyu}
  as_pg() { runuser -u postgres -- "$@"; }
else
  PGDATA=${SEIKYU_PGDATA:-$HOME/.seikyu-pgdata}
  as_pg() { "$@"; }
fi
SQLDIR=$ROOT/請求ソフト/db
psql_as() { local user=$1; shift; psql -X -q -v ON_ERROR_STOP=1 -h localhost -p $PORT -U "$user" "$@"; }

if [ "$1" = stop ]; then
  as_pg "$PGBIN/pg_ctl" -D "$PGDATA" -m fast stop
  exit 0
fi

# クラスタの作成と起動
SOCKDIRS=/tmp
[ -d /var/run/postgresql ] && SOCKDIRS=/var/run/postgresql,/tmp   # pg_dump / pg_restore の既定の接続先
if ! "$PGBIN/pg_isready" -q -h localhost -p $PORT; then
  if [ ! -f "$PGDATA/PG_VERSION" ]; then
    mkdir -p "$PGDATA"
    [ "$(id -u)" = 0 ] && chown postgres: "$PGDATA"
    chmod 700 "$PGDATA"
    as_pg "$PGBIN/initdb" -D "$PGDATA" -U postgres -E UTF8 --locale=C.UTF-8 \
      --auth-local=trust --auth-host=trust >/dev/null
  fi
  as_pg "$PGBIN/pg_ctl" -D "$PGDATA" -l "$PGDATA/server.log" -w -s \
    -o "-p $PORT -c listen_addresses=localhost -c unix_socket_directories=$SOCKDIRS" start
fi

# ロールとデータベース
psql_as postgres -d postgres -c "DO \$\$BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = 'solnera_kosodate') THEN
    CREATE ROLE solnera_kosodate LOGIN; END IF; END\$\$;"
if [ "$1" = reset ]; then
  psql_as postgres -d postgres -c "DROP DATABASE IF EXISTS \"$DB\" WITH (FORCE);"
fi
if [ -z "$(psql_as postgres -d postgres -tAc "SELECT 1 FROM pg_database WHERE datname = '$DB'")" ]; then
  psql_as postgres -d postgres -c "CREATE DATABASE \"$DB\" OWNER solnera_kosodate ENCODING 'UTF8' TEMPLATE template0;"
fi

# スキーマと初期データ（テーブルがまだ無いときだけ）
if [ -f "$SQLDIR/schema.sql" ] && \
   [ "$(psql_as postgres -d $DB -tAc "SELECT count(*) FROM pg_tables WHERE schemaname = 'public'")" = 0 ]; then
  psql_as solnera_kosodate -d $DB -f "$SQLDIR/schema.sql"
  [ -f "$SQLDIR/seed.sql" ] && psql_as solnera_kosodate -d $DB -f "$SQLDIR/seed.sql"
  echo "db.sh: schema$([ -f "$SQLDIR/seed.sql" ] && echo ' and seed') loaded into $DB"
fi
exit 0
