#!/usr/bin/env bash
# Starts SLM5 here: the services it talks to, then the program inside Xvfb.
set -e
cd "$(dirname "$0")"
bash scripts/services.sh
# The file manager stand-in ("Open file location now?").
export PATH="$PWD/stubs/Explorer:$PATH"
[ -f src/bin/Debug/net48/SLM5.exe ] || dotnet build src/SLM5.vbproj
# The display stays while the program runs, and while the copy it starts to restart itself runs.
MONO_IOMAP=all exec xvfb-run -a bash -c 'mono src/bin/Debug/net48/SLM5.exe "$@"
    while pgrep -g 0 -f "^[^ ]*mono [^ ]*SLM5[.]exe" >/dev/null; do sleep 1; done' slm5 "$@"
