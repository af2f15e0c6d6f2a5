#!/usr/bin/env bash
# Builds the program and starts it under Mono, under Xvfb where there is no display.
# Mono names another process after its runtime binary, so the runtime is copied under the program's
# name: the program's check for a copy already running then finds it, as on Windows.
set -e
cd "$(dirname "$0")"
dotnet build src
cd src/bin/Debug/net48
[ -x lorbenor ] || cp "$(readlink -f "$(command -v mono)")" lorbenor
run=()
[ -n "${DISPLAY:-}" ] || run=(xvfb-run -a -s "-screen 0 1280x1024x24")
MONO_IOMAP=all exec "${run[@]}" ./lorbenor lorbenor.exe
