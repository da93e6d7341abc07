#!/bin/bash
# Builds the program and the central service stand-in, starts the stand-in on a fresh store and
# runs all tests under Xvfb. Prints "N passed, N failed" last; fails when a test fails.
set -e
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
export MOBILDEPO_PORT=${MOBILDEPO_PORT:-12256}
dotnet build stubs/DepoServis/DepoServis.vbproj -nologo -v q
export MOBILDEPO_STORE=$(mktemp -d)/DepoServis.db
STORE=$MOBILDEPO_STORE
mono stubs/DepoServis/bin/Debug/net48/DepoServis.exe "$MOBILDEPO_PORT" "$STORE" > "$STORE.log" 2>&1 &
SERVIS=$!
trap 'kill $SERVIS 2>/dev/null || true' EXIT
for i in $(seq 1 60); do grep -q "hazır" "$STORE.log" 2>/dev/null && break; sleep 1; done
grep -q "hazır" "$STORE.log" || { cat "$STORE.log"; exit 1; }
set +e
xvfb-run -a -s "-screen 0 1024x768x24" dotnet test tests/MobilDepo.Tests "$@" 2>&1 | tee "$STORE.test"
SONUC=${PIPESTATUS[0]}
OZET=$(grep -E "^(Passed|Failed)!" "$STORE.test" | tail -1)
GECEN=$(echo "$OZET" | sed -n 's/.*Passed: *\([0-9]*\).*/\1/p')
KALAN=$(echo "$OZET" | sed -n 's/.*Failed: *\([0-9]*\).*/\1/p')
echo "${GECEN:-0} passed, ${KALAN:-0} failed"
exit $SONUC
