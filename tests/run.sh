#!/usr/bin/env bash
# Builds the program and runs the tests under a virtual display (Xvfb), with a private icecast2
# on 127.0.0.1 for the broadcasting tests. The tests drive the running program in real time
# (timers, dialogs, a streaming server): a run that fails is run once more, and only a second
# failure counts.
set -euo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all LANG=fr_FR.UTF-8 DOTNET_CLI_UI_LANGUAGE=en
sh tests/icecast.sh start
trap 'sh tests/icecast.sh stop' EXIT
run() { xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests/Tests.vbproj "$@"; }
run "$@" || { echo "== a test failed: running the tests once more =="; run --no-build "$@"; }
