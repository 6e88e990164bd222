#!/usr/bin/env bash
# Starts UMP! Media Player with the stand-ins from stubs/ (README.md): builds, starts the usenet and
# web service stand-ins, and runs UMP.exe from its own folder. Needs an X display (DISPLAY), or runs
# under xvfb-run when there is none. In the settings dialog use server 127.0.0.1, port
# $UMP_NNTP_PORT (11119), user $UMP_NNTP_USER (listener), password $UMP_NNTP_PASSWORD (secret).
set -euo pipefail
cd "$(dirname "$0")/.."
source stubs/standins.sh
out="$(pwd)/src/bin/Debug/net48"
start_standins "$out"
cd "$out"
if [ -n "${DISPLAY:-}" ]; then mono UMP.exe; else xvfb-run -a mono UMP.exe; fi
