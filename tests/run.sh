#!/bin/bash
# Builds the programs, the stand-ins and the tests, then runs the tests under Xvfb with a
# temporary HOME and TMPDIR; the last line counts them: "N passed, N failed".
cd "$(dirname "$0")/.." || exit 1
dotnet build Suite.slnx -nologo -v q || exit 1
console="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')nunit.consolerunner/3.16.3/tools/nunit3-console.exe"
tmp="$(mktemp -d)"
mkdir -p "$tmp/state/home" "$tmp/tmp"
HOME="$tmp/state/home" TMPDIR="$tmp/tmp" MONO_IOMAP=all xvfb-run -a -e "$tmp/xvfb.txt" -s "-screen 0 1280x1024x24" \
  mono "$console" bin/Tests.dll --noresult --workers=1 2>&1 | tee "$tmp/out.txt"
rc=${PIPESTATUS[0]}
counts="$(grep -m1 "Test Count:" "$tmp/out.txt")"
cat "$tmp/xvfb.txt" >&2
rm -rf "$tmp"
passed="$(echo "$counts" | sed -n 's/.*Passed: \([0-9]*\).*/\1/p')"
failed="$(echo "$counts" | sed -n 's/.*Failed: \([0-9]*\).*/\1/p')"
echo "${passed:-0} passed, ${failed:-1} failed"
exit $rc
