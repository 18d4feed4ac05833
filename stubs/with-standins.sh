#!/usr/bin/env bash
# Runs a command (the program, or the tests) beside its stand-ins: an Xvfb display when DISPLAY is
# not set, and MONO_IOMAP=all so that the program's paths built with "\" stand under Mono.
set -euo pipefail
if [ -z "${DISPLAY:-}" ]; then
    exec xvfb-run -a -s "-screen 0 2048x1200x24" "$0" "$@"
fi
echo "display: $DISPLAY" >&2
export MONO_IOMAP=all
"$@"
