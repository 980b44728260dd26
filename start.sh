#!/usr/bin/env bash
# Starts the stand-in projector (stubs/projector) and then the program, on the desktop in DISPLAY,
# or under Xvfb with trayer's system tray when there is none. Arguments go to the program (/L=xx, /E, /J, /ASSIST, /COMMLOG, ...).
# PROJECTOR_ARGS passes options to the stand-in projector (see README).
set -u
cd "$(dirname "$0")"
OUT=001_VirtualRemoteTool/src/bin/Release/net48
[ -f "$OUT/VirtualRemoteTool.exe" ] || dotnet build -c Release 001_VirtualRemoteTool/src/VirtualRemoteTool.vbproj >/dev/null
export MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then
  n=99; while [ -e /tmp/.X$n-lock ]; do n=$((n + 1)); done
  Xvfb :$n -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 &
  XVFB=$!
  export DISPLAY=:$n
  for i in $(seq 50); do [ -S /tmp/.X11-unix/X$n ] && break; sleep 0.1; done
  # The program's main menu is its tray icon; trayer gives the bare Xvfb a system tray.
  trayer --edge bottom --align right >/dev/null 2>&1 &
  TRAY=$!
fi
"$OUT/projector" ${PROJECTOR_ARGS:-} &
PJ=$!
sleep 0.3
(cd "$OUT" && mono VirtualRemoteTool.exe "$@")
kill $PJ ${TRAY:-} ${XVFB:-} 2>/dev/null
