#!/usr/bin/env bash
# Builds everything and runs all tests under Mono and Xvfb against a PostgreSQL test database.
# Installs what it needs on a fresh machine. Prints "N passed, N failed" last; exits non-zero on any failure.
set -uo pipefail
cd "$(dirname "$0")"
command -v mono >/dev/null && command -v xvfb-run >/dev/null && command -v openbox >/dev/null && [ -d /usr/share/fonts/truetype/wqy ] || {
  apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb xauth openbox fonts-wqy-zenhei; } >/dev/null
bash stubs/Report/printer.sh || exit 1
bash stubs/postgres.sh ralbetra_test || exit 1
dotnet build RALBETRA.sln -c Release -nologo -v q -clp:ErrorsOnly || exit 1
out=tests/bin/Release/net48
export MONO_IOMAP=all FONTCONFIG_FILE="$PWD/stubs/fonts.conf"
# a window manager, so that Form.ActiveForm names the active window as the forms expect
xvfb-run -a sh -c "openbox >/dev/null 2>&1 & sleep 1; timeout -k 5 600 mono $out/xunit.console.exe $out/Tests.dll -parallel none -noshadow -xml $out/results.xml"
passed=$(grep -o 'passed="[0-9]*"' "$out/results.xml" 2>/dev/null | head -1 | tr -dc 0-9)
failed=$(grep -o 'failed="[0-9]*"' "$out/results.xml" 2>/dev/null | head -1 | tr -dc 0-9)
echo "${passed:-0} passed, ${failed:-1} failed"
[ "${failed:-1}" = 0 ] && [ "${passed:-0}" -gt 0 ]
