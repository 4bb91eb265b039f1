#!/bin/bash
# 作業フォルダ out/請求ソフト とその周りのフォルダを、プログラムが参照する形に並べる（何度実行してもよい）
#   ..\X\ で参照するもの: out/UPDATE/VerSys.ini, log, CSV, EXCEL（テンプレートはビルドがコピー）, FZCLIENT, 賃金改善計画 ほか
#   Module1.CurrentDir を前に付けるもの（Mono では CurrentDir が空になり作業フォルダ内になる）:
#   pgsql\bin\, LOG\, 賃金改善計画\ ほか。Mono 6.8 の MONO_IOMAP は「.」「..」を含まない
#   バックスラッシュのパスを File.Exists・Directory.GetFiles・Process.Start(UseShellExecute=False)
#   で 1 つのファイル名として扱うので、その名前のリンクも置く。
set -e
ROOT=$(cd "$(dirname "$0")/.." && pwd)
OUT=$ROOT/out
W=$OUT/請求ソフト
PGBIN=${PGBIN:-$(ls -d /usr/lib/postgresql/*/bin 2>/dev/null | sort -V | tail -1)}
lnk() { ln -sfn "$1" "$2"; }   # lnk 参照先 リンク名

mkdir -p "$W" "$OUT"/{UPDATE,log,CSV,EXCEL,FZCLIENT,賃金改善計画,賃金改善実績報告,処遇臨時特例実績報告}

# バージョン情報（DB_VERSION と同じ値。無ければ作る）
if [ ! -f "$OUT/UPDATE/VerSys.ini" ]; then
  ver=$(psql -X -h localhost -p 5434 -U postgres -d SEIKYU_SOLNERA -tA -F ' ' \
        -c "SELECT version, s_version FROM db_version LIMIT 1" 2>/dev/null || true)
  set -- ${ver:-1.0 1.0.0}
  printf '[Version]\r\nSoftVersion=%s\r\nMasterVersion=%s\r\n' "$2" "$1" > "$OUT/UPDATE/VerSys.ini"
fi

cd "$W"
# PostgreSQL のコマンド（strDbBinPath = "pgsql/bin/"、削除時の保存は C:\Program Files (x86)\...）
mkdir -p pgsql/bin
for c in pg_dump pg_restore; do
  lnk "$PGBIN/$c" "pgsql/bin/$c"
done
lnk "$PGBIN/pg_dump" 'C:\Program Files (x86)\PostgreSQL\9.3\bin\pg_dump'
lnk "$PGBIN/pg_dump" 'C:\Program Files\PostgreSQL\9.3\bin\pg_dump'
# LOG/ : 自動バックアップ・削除時の保存の置き場
lnk ../log LOG
# 賃金改善・処遇臨時特例のフォルダは ..\X\ と同じもの
for d in 賃金改善計画 賃金改善実績報告 処遇臨時特例実績報告; do
  lnk "../$d" "$d"
  lnk "../$d" "$d\\"
done
