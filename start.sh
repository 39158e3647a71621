#!/usr/bin/env bash
# Starts the program: installs Mono, Xvfb and PostgreSQL if missing, starts the database server,
# creates and loads the database on first use, builds, and runs RALBETRA.exe under Mono with the
# stand-ins of stubs/ (the desktop opener first on PATH).
set -euo pipefail
cd "$(dirname "$0")"
command -v mono >/dev/null && command -v xvfb-run >/dev/null || {
  apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb xauth; } >/dev/null
bash stubs/postgres.sh ralbetra 001_RALBETRA/db/ralbetra.sql
exe=001_RALBETRA/src/bin/Release/net48/RALBETRA.exe
[ -f "$exe" ] || dotnet build RALBETRA.sln -c Release -nologo -v q -clp:ErrorsOnly
export PATH="$PWD/stubs/opener:$PATH" MONO_IOMAP=all
exec mono "$exe" "$@"
