#!/bin/bash
# 請求ソフトを起動する。初回はデータベースの作成とビルドも行い、作業フォルダ out/請求ソフト を並べる。
# 画面は $DISPLAY、無ければ Xvfb（SEIKYU_DISPLAY で番号を指定可）に出す。引数は 請求ソフト.exe に渡す。
set -e
ROOT=$(cd "$(dirname "$0")" && pwd)
cd "$ROOT"
EXE=out/請求ソフト/請求ソフト.exe
scripts/db.sh
if [ ! -f "$EXE" ] || [ -n "$(find 00*_* stubs Directory.Build.props -newer "$EXE" \
     \( -name '*.vb' -o -name '*.vbproj' -o -name '*.resx' -o -name '*.config' -o -name '*.props' \) 2>/dev/null | head -1)" ]; then
  dotnet build Seikyu.sln -nologo -v q || echo "run.sh: some projects do not build yet (see README)"
fi
scripts/layout.sh
[ -f "$EXE" ] || { echo "run.sh: $EXE is not built yet"; exit 1; }
export LANG=ja_JP.UTF-8 MONO_IOMAP=all PGHOST=localhost PATH="$ROOT/out/請求ソフト:$PATH"
if [ -z "$DISPLAY" ]; then
  n=${SEIKYU_DISPLAY:-90}
  while [ -e /tmp/.X11-unix/X$n ] || [ -e /tmp/.X$n-lock ]; do n=$((n + 1)); done
  Xvfb :$n -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 &
  XVFB_PID=$!
  trap 'kill $XVFB_PID' EXIT
  export DISPLAY=:$n
  for i in $(seq 50); do [ -e /tmp/.X11-unix/X$n ] && break; sleep 0.1; done
  echo "run.sh: no display given; running on Xvfb $DISPLAY"
fi
cd out/請求ソフト
mono 請求ソフト.exe "$@"
