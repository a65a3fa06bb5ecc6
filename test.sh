#!/usr/bin/env bash
# Builds SLM5 and runs its tests under Xvfb, with the services the tests print and mail to.
set -e
cd "$(dirname "$0")"
bash scripts/services.sh
export PATH="$PWD/stubs/Explorer:$PATH"
MONO_IOMAP=all xvfb-run -a dotnet test tests/SLM5.Tests
