#!/usr/bin/env bash
# On a clean checkout, as root: installs what is needed, builds, starts the services and runs the tests.
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/setup.sh
bash scripts/start.sh
dotnet test tests/ExtendPreApproval.Tests
