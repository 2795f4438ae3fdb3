#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under a display, in the console runner
# copied beside them (the program reads its data from beside the running executable).
set -euo pipefail
cd "$(dirname "$0")"
# The PDF printer the printing tests print to: cupsd started and printer "PDF" added when missing.
bash ../scripts/printer.sh
dotnet build BusinessCardVersion3.Tests.vbproj -nologo -v q
out=bin/Debug/net48
log=$(mktemp)
# The program keeps its settings per user (recent files, last profile): the tests get a folder of their own.
export XDG_CONFIG_HOME=$(mktemp -d)
# Mono's file dialogs open in the folder last used (~/.mono), else the desktop folder, and warn when that
# is missing: the tests get a desktop folder of their own.
mkdir "$XDG_CONFIG_HOME/Desktop"
echo "XDG_DESKTOP_DIR=\"$XDG_CONFIG_HOME/Desktop\"" > "$XDG_CONFIG_HOME/user-dirs.dirs"
status=0
MONO_IOMAP=all xvfb-run -a mono $out/xunit.console.exe $out/BusinessCardVersion3.Tests.dll -noappdomain -parallel none | tee "$log" || status=$?
awk '/Total: [0-9]+, Errors/ { gsub(",", ""); t=$3; e=$5; f=$7; s=$9; printf "%d passed, %d failed, %d skipped\n", t-e-f-s, e+f, s }' "$log"
rm -rf "$log" "$XDG_CONFIG_HOME"
exit $status
