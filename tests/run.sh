#!/usr/bin/env bash
# Builds everything and runs every test under Mono (with Xvfb where there is no display).
# Starts PostgreSQL and the SQL Server stand-in first. Prints "N passed, N failed" at the end.
set -uo pipefail
cd "$(dirname "$0")/.."
# The tests get their own stand-in (port 14339, tests/Ortam.vb) on a fresh PostgreSQL database.
SQLSTUB_PGDB=selvidor_test bash stubs/SqlServer/start.sh 14339 || exit 1
su postgres -c "psql -qc 'DROP DATABASE IF EXISTS selvidor_test WITH (FORCE)'" && su postgres -c "createdb -O $(id -un) selvidor_test" || exit 1
rm -rf /tmp/selvidor-tests
# The desktop's file association for the tests: "opening" a document writes its path to opened.txt.
export XDG_DATA_HOME=/tmp/selvidor-tests/xdg XDG_CONFIG_HOME=/tmp/selvidor-tests/xdg
mkdir -p $XDG_DATA_HOME/applications
printf '#!/bin/sh\necho "$1" >> /tmp/selvidor-tests/opened.txt\n' > $XDG_DATA_HOME/kayit.sh && chmod +x $XDG_DATA_HOME/kayit.sh
printf '[Desktop Entry]\nType=Application\nName=Kayit\nExec=%s/kayit.sh %%f\nMimeType=application/pdf;text/csv;\n' $XDG_DATA_HOME > $XDG_DATA_HOME/applications/selvidor-kayit.desktop
xdg-mime default selvidor-kayit.desktop application/pdf text/csv
dotnet build tests/SelviDor.Tests.vbproj -nologo -v q || exit 1
runner=$(dotnet nuget locals global-packages --list | sed "s/^global-packages: //")xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
xvfb=(); [ -z "${DISPLAY:-}" ] && xvfb=(xvfb-run -a -s "-screen 0 1600x1000x24")
export MONO_IOMAP=all
"${xvfb[@]}" mono "$runner" tests/bin/Debug/net48/SelviDor.Tests.dll -parallel none -xml /tmp/selvidor-tests.xml "$@" | tee /tmp/selvidor-tests.log
code=${PIPESTATUS[0]}
python3 - <<'PY'
import xml.etree.ElementTree as ET
a = ET.parse('/tmp/selvidor-tests.xml').getroot().find('assembly')
t, f, s, e = (int(a.get(k, 0)) for k in ('total', 'failed', 'skipped', 'errors'))
print(f"{t - f - s - e} passed, {f + e} failed" + (f", {s} skipped" if s else ""))
PY
exit $code
