#!/usr/bin/env bash
# Builds every project and runs every test project under Mono (xunit console runner) on an Xvfb display.
set -u
cd "$(dirname "$0")/.."
dotnet build DenshiTorihikiMng.slnx -nologo -v q || exit 1
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export MONO_IOMAP=all
passed=0; failed=0; rc=0
for proj in tests/*/*.vbproj; do
  name=$(basename "$proj" .vbproj)
  dll="$(dirname "$proj")/bin/Debug/net48/$name.dll"
  out=$(mktemp)
  # A fresh home: Mono's file dialogs keep their last folder there.
  HOME=$(mktemp -d) xvfb-run -a mono "$runner" "$dll" -parallel none -noshadow 2>&1 | tee "$out"
  [ "${PIPESTATUS[0]}" -eq 0 ] || rc=1
  line=$(grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+" "$out" | tail -1)
  [ -n "$line" ] || rc=1
  t=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$line"); e=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$line")
  f=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$line"); s=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$line")
  passed=$((passed + ${t:-0} - ${f:-0} - ${s:-0})); failed=$((failed + ${f:-0} + ${e:-0}))
  rm -f "$out"
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && exit $rc || exit 1
