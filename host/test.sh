#!/usr/bin/env bash
# Installs what is missing, builds, starts the site (host/start.sh) and runs the tests against it.
set -euo pipefail
cd "$(dirname "$0")/.."
bash host/start.sh
dotnet test tests/Tests.vbproj
