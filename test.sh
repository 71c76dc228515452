#!/usr/bin/env bash
# Builds the program, every stand-in under stubs/ and the tests, then runs the tests under Mono.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/EturanKanri.Tests.vbproj -nologo -v q -clp:ErrorsOnly
# The tests run on a database of their own, built afresh from db/ for each run.
export PGDATABASE=${PGDATABASE:-eturankanri_test}
# Without a sound card, Mono plays each message box's sound on a thread that keeps spinning; a
# null ALSA device lets the sound end at once.
ls /dev/snd/pcm* >/dev/null 2>&1 || export ALSA_CONFIG_PATH="$PWD/tools/asound-null.conf"
db/setup.sh --reset
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
out=tests/bin/Debug/net48
run() { MONO_IOMAP=all timeout 1500 mono "$runner" "$out/EturanKanri.Tests.dll" -noshadow -parallel none -xml "$out/results.xml" "$@"; }
rm -f "$out/results.xml"
set +e
if [ -z "${DISPLAY:-}" ] && command -v xvfb-run >/dev/null; then xvfb-run -a bash -c "$(declare -f run); runner='$runner' out='$out' run \"\$@\"" run "$@"; else run "$@"; fi
rc=$?
set -e
[ -f "$out/results.xml" ] || { echo "0 passed, 1 failed (the test run did not finish)"; exit 1; }
total=$(grep -o 'total="[0-9]*"' "$out/results.xml" | head -1 | grep -o '[0-9]*')
failed=$(grep -o 'failed="[0-9]*"' "$out/results.xml" | head -1 | grep -o '[0-9]*')
echo "$((total - failed)) passed, $failed failed"
exit $rc
