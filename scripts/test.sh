#!/bin/bash
# ビルドとテスト（README のテストコマンド）: DB を起動して schema.sql・seed.sql から作り直し、全体をビルドし、作業フォルダを並べ、
# 画面が無ければ Xvfb を起動して tests/Tests.vbproj を実行する。引数は dotnet test に渡す（--filter など）。
set -e
ROOT=$(cd "$(dirname "$0")/.." && pwd)
cd "$ROOT"
scripts/db.sh reset
dotnet build Seikyu.sln -nologo -v q
scripts/layout.sh
export LANG=ja_JP.UTF-8 MONO_IOMAP=all PGHOST=localhost PATH="$ROOT/out/請求ソフト:$PATH"
if [ -z "$DISPLAY" ]; then
  n=90
  while [ -e /tmp/.X11-unix/X$n ] || [ -e /tmp/.X$n-lock ]; do n=$((n + 1)); done
  Xvfb :$n -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 &
  XVFB_PID=$!
  trap 'kill $XVFB_PID' EXIT
  export DISPLAY=:$n
  for i in $(seq 50); do [ -e /tmp/.X11-unix/X$n ] && break; sleep 0.1; done
fi
# Mono 6.8 のネイティブ部分がまれにヒープを壊してテストホストが落ちる（malloc(): ... detected）ため、失敗した時は
# DB を作り直して二度まで実行し直す（テストの本当の失敗は毎回失敗する）
run_tests() { timeout ${SEIKYU_TEST_TIMEOUT:-10m} dotnet test tests/Tests.vbproj --no-build -nologo "$@"; }
run_tests "$@" || for attempt in 2 3; do
  echo "test.sh: テストが失敗したので DB を作り直して実行し直す"; scripts/db.sh reset
  run_tests "$@" && break; [ $attempt = 3 ] && exit 1
done
