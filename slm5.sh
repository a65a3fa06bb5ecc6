#!/usr/bin/env bash
# Starts SLM5 here: the services it talks to, then the program inside Xvfb.
set -e
cd "$(dirname "$0")"
bash scripts/services.sh
# The file manager stand-in ("Open file location now?").
export PATH="$PWD/stubs/Explorer:$PATH"
[ -f src/bin/Debug/net48/SLM5.exe ] || dotnet build src/SLM5.vbproj
MONO_IOMAP=all exec xvfb-run -a mono src/bin/Debug/net48/SLM5.exe "$@"
