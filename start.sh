#!/usr/bin/env bash
# Starts the program: installs Mono, Xvfb and PostgreSQL if missing, starts the database server,
# creates and loads the database on first use, builds, and runs RALBETRA.exe under Mono with the
# stand-ins of stubs/ (the desktop opener first on PATH).
set -euo pipefail
cd "$(dirname "$0")"
command -v mono >/dev/null && command -v xvfb-run >/dev/null && command -v openbox >/dev/null && [ -d /usr/share/fonts/truetype/wqy ] || {
  apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb xauth openbox fonts-wqy-zenhei; } >/dev/null
bash stubs/Report/printer.sh || exit 1
bash stubs/postgres.sh ralbetra RALBETRA/db/ralbetra.sql
exe=RALBETRA/src/bin/Release/net48/RALBETRA.exe
dotnet build RALBETRA.sln -c Release -nologo -v q -clp:ErrorsOnly
# a window manager when none runs (it exits at once when one does), so that Form.ActiveForm works
openbox >/dev/null 2>&1 &
export PATH="$PWD/stubs/opener:$PATH" MONO_IOMAP=all FONTCONFIG_FILE="$PWD/stubs/fonts.conf"
exec mono "$exe" "$@"
