#!/usr/bin/env bash
# Stands in for the Windows host of WaterExpense: builds the program if needed and runs it
# under Mono with what Windows would give it. The registry key that Main opens (Mono keeps the
# registry under ~/.mono), a dd/MM/yyyy short date (en_GB: Mono does not read sShortDate from
# that key, and the C library gets the locale too), paths joined with "\" (MONO_IOMAP), GetWindowRect (libuser32.so beside the exe)
# and a viewer for JurHelp.chm (xchm, started through xdg-open).
# Headless: xvfb-run -a bash stubs/start-waterexpense.sh
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
out="$root/002_WaterExpense/src/bin/Debug/net48"
dotnet build -v q -nologo "$root/002_WaterExpense/src/WaterExpense.vbproj" >&2
[ "$out/libuser32.so" -nt "$root/stubs/user32.c" ] || gcc -shared -fPIC -o "$out/libuser32.so" "$root/stubs/user32.c" -lX11
mkdir -p "$HOME/.mono/registry/CurrentUser/control panel/international"
# Mono's console writes UTF-8 (the Excel stand-in's Armenian) only when the C library knows the locale.
if ! locale -a 2>/dev/null | grep -qi '^en_GB.utf-\?8$'; then
    mkdir -p "$HOME/.locale"
    [ -d "$HOME/.locale/en_GB.UTF-8" ] || localedef -i en_GB -f UTF-8 "$HOME/.locale/en_GB.UTF-8" || true
    export LOCPATH="$HOME/.locale"
fi
if command -v xchm >/dev/null && command -v xdg-mime >/dev/null; then
    xdg-mime default xchm.desktop application/vnd.ms-htmlhelp
fi
# Help opens the bare name JurHelp.chm. Mono's Process.Start does not hand a document to
# xdg-open here; it runs the name from the current folder. So the program runs from a folder
# where JurHelp.chm is a launcher handing the real help file to xdg-open (xchm).
mkdir -p "$out/host"
printf '#!/bin/sh\nexec xdg-open "%s/JurHelp.chm"\n' "$out" > "$out/host/JurHelp.chm"
chmod +x "$out/host/JurHelp.chm"
cd "$out/host"
LANG=en_GB.UTF-8 MONO_IOMAP=all exec mono "$out/WaterExpense.exe" "$@"
