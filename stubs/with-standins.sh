#!/usr/bin/env bash
# Runs a command (the program, or the tests) beside its stand-ins: an Xvfb display when DISPLAY is not
# set; MONO_IOMAP=all, so that the program's paths built with "\" stand under Mono; Mono's modem-signal
# call mapped (MONO_CONFIG), so that its SerialPort opens a pseudo-terminal. With --driver first, it
# also starts the laser driver stand-in behind a socat pseudo-terminal linked as COM$COM_PORT (1 unless
# set) in the current folder, logging what the driver receives to laser-driver.log there, and ends it
# when the command ends. The tests start their own driver.
set -euo pipefail
if [ -z "${DISPLAY:-}" ]; then
    exec xvfb-run -a -s "-ac -screen 0 2048x1200x24" "$0" "$@"
fi
echo "display: $DISPLAY" >&2
export MONO_IOMAP=all
export MONO_CONFIG
MONO_CONFIG=$(mktemp)
cleanup() { rm -f "$MONO_CONFIG"; }
trap cleanup EXIT
sed '/dll="MonoPosixHelper"/i <dllmap dll="MonoPosixHelper" os="!windows"><dllentry dll="libc.so.6" name="set_signal" target="isatty"/></dllmap>' \
    /etc/mono/config > "$MONO_CONFIG"
if [ "${1:-}" = "--driver" ]; then
    shift
    driver="$(cd "$(dirname "$0")" && pwd)/LaserDriver/bin/Debug/net48/LaserDriver.exe"
    link="$PWD/COM${COM_PORT:-1}"
    socat pty,link="$link",raw,echo=0 EXEC:"mono $driver" 2>>laser-driver.log &
    socat_pid=$!
    cleanup() { kill "$socat_pid" 2>/dev/null || true; rm -f "$MONO_CONFIG"; }
    for _ in $(seq 50); do [ -e "$link" ] && break; sleep 0.1; done
fi
"$@"
