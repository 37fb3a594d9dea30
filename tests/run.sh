#!/usr/bin/env bash
# Builds the program and runs its tests under Mono and Xvfb, against a fresh database
# gestionquick_test (PostgreSQL is started when it is not running).
set -euo pipefail
cd "$(dirname "$0")/.."
pg_ctlcluster 15 main status >/dev/null 2>&1 || pg_ctlcluster 15 main start
bash db/create.sh gestionquick_test --recreate
dotnet build tests/GestionQuick.Tests/GestionQuick.Tests.vbproj -nologo -v q -clp:ErrorsOnly
out=tests/GestionQuick.Tests/bin/Debug/net48
cp GestionQuick/src/config.ini "$out/"
sed -i 's/Database=gestionquick;/Database=gestionquick_test;/' "$out/config.ini"
# The program reads config.ini and loads libkernel32.so beside the running .exe: the runner's copy.
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
cp "$packages"/xunit.runner.console/2.9.3/tools/net48/* "$out/"
root=$(pwd)
cd "$out"
# Mono's Windows Forms may fail in a finalizer as the process ends, after the summary: the
# result is read from the summary line. Mono itself has been seen to abort once (heap corruption)
# and then hang: a run is killed after 5 minutes, and one that left no summary is made again on a
# fresh database.
correr() {
    MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" timeout -k 10 300 mono xunit.console.exe GestionQuick.Tests.dll \
        -parallel none -noshadow -noappdomain "$@" 2>&1 | grep --line-buffered -v '^  at \|^Finalization\|^System.NullReferenceException' | tee xunit.log || true
}
correr "$@"
grep -q 'Total: [0-9]' xunit.log || { bash "$root/db/create.sh" gestionquick_test --recreate; correr "$@"; }
summary=$(grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+' xunit.log | tail -1)
[ -n "$summary" ] || { echo "0 passed, 1 failed"; exit 1; }
read -r total errors failed <<<"$(echo "$summary" | grep -oE '[0-9]+' | tr '\n' ' ')"
echo "$((total - errors - failed)) passed, $((errors + failed)) failed"
[ "$errors" = 0 ] && [ "$failed" = 0 ]
