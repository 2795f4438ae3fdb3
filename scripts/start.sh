#!/usr/bin/env bash
# Starts the program the way a user does: under the display, or under Xvfb where there is none.
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/setup.sh
dotnet build src/BusinessCardVersion3.vbproj -nologo -v q
export MONO_IOMAP=all
export MONO_HELP_VIEWER="${MONO_HELP_VIEWER:-xchm}"
exe=src/bin/Debug/net48/BusinessCardVersion3.exe
if [ -n "${DISPLAY:-}" ]; then mono "$exe"; else xvfb-run -a mono "$exe"; fi
