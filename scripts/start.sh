#!/usr/bin/env bash
# Starts the program the way a user does: under the display, or under Xvfb where there is none.
# Beside it: the PDF printer (CUPS), and the stand-in report server on 127.0.0.1, which the
# program's feedback and bug reports reach through the proxy named in its own config (src/App.config).
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/setup.sh
bash scripts/printer.sh
dotnet build src/BusinessCardVersion3.vbproj -nologo -v q
dotnet build stubs/FogBugz/Server/FogBugzServer.vbproj -nologo -v q
port=8765  # the proxy port in src/App.config
mono stubs/FogBugz/Server/bin/Debug/net48/FogBugzServer.exe $port "$PWD/reports.txt" &
server=$!
trap 'kill $server 2>/dev/null' EXIT
export MONO_IOMAP=all
# Mono's file dialogs open in the desktop folder the first time, and warn when it is missing.
mkdir -p "$HOME/Desktop"
export MONO_HELP_VIEWER="${MONO_HELP_VIEWER:-xchm}"
exe=src/bin/Debug/net48/BusinessCardVersion3.exe
if [ -n "${DISPLAY:-}" ]; then mono "$exe"; else xvfb-run -a mono "$exe"; fi
