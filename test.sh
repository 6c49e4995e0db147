#!/usr/bin/env bash
# ビルドしてテストを流す（Mono + Xvfb）。HOME は一時フォルダ（Mono のレジストリと My.Settings がそこに入る）
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/JRAKJGET.Tests.vbproj -nologo -v q -clp:ErrorsOnly
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
export HOME="$(mktemp -d)" LANG=ja_JP.UTF-8 MONO_IOMAP=all
# テストは今日の発走時刻を今から数分～二時間先に置く。日付の変わり目に掛からないよう、時間帯を選んで現地を昼頃にする
off=$(( 12 - 10#$(date -u +%H) ))
export TZ="Etc/GMT$( [ $off -gt 0 ] && echo "-$off" || echo "+$(( -off ))" )"
Xvfb -displayfd 3 -screen 0 1280x1024x24 -nolisten tcp 3>"$HOME/display" 2>/dev/null &
trap "kill $!" EXIT
while [ ! -s "$HOME/display" ]; do sleep 0.1; done
export DISPLAY=":$(cat "$HOME/display")"
mono "$runner" tests/bin/Debug/JRAKJGET.Tests.exe -parallel none -noshadow -xml "$HOME/result.xml" "$@"
python3 -c "import sys,xml.etree.ElementTree as E;a=E.parse(sys.argv[1]).getroot().find('assembly');print(a.get('passed'),'passed,',a.get('failed'),'failed')" "$HOME/result.xml"
