#!/usr/bin/env bash
# Builds and starts the page (start.sh), loads the test data, then builds the tests and runs
# them under Mono against the started page.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
"$here/start.sh"
PGPASSWORD=pharmacy psql -q -h 127.0.0.1 -U pharmacy -d pharmacy -v ON_ERROR_STOP=1 -f "$here/tests/data.sql"
dotnet build "$here/tests/Tests.vbproj" -nologo -v q
mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" "$here/tests/bin/Tests.dll" -noshadow
