#!/usr/bin/env bash
# Starts everything the program needs: PostgreSQL and the SQL Server stand-in, then SelviDor under
# Mono (inside xvfb-run when there is no display). Arguments: [USERCODE [USERNAME]].
set -euo pipefail
cd "$(dirname "$0")"
bash stubs/SqlServer/start.sh
dotnet build src/SelviDor.vbproj -nologo -v q
export MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then
  exec xvfb-run -a -s "-screen 0 1600x1000x24" mono src/bin/Debug/net48/SelviDor.exe "$@"
fi
exec mono src/bin/Debug/net48/SelviDor.exe "$@"
