#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests with NUnit under mono
# on a display of its own (Xvfb), on a throw-away home (registry and local database).
set -u
cd "$(dirname "$0")/.."
dotnet build tests/solviLia.Tests.vbproj -nologo -v q || exit 1
runner=$(ls ~/.nuget/packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe) || exit 1
out=tests/bin/Debug/net48
home=$(mktemp -d)
# A display of its own: Xvfb takes a free number and writes it once it takes clients.
Xvfb -displayfd 3 -screen 0 1280x1024x24 3>"$home/display" >/dev/null 2>&1 & xvfb=$!
for _ in $(seq 100); do [ -s "$home/display" ] && break; sleep 0.2; done
export DISPLAY=:$(head -n 1 "$home/display")
HOME=$home XDG_CONFIG_HOME=$home/.config MONO_IOMAP=all mono "$runner" "$out/solviLia.Tests.dll" \
  --result="$home/TestResult.xml" --inprocess --noheader --trace=Off
rc=$?
kill $xvfb
res=$(grep -o '<test-run [^>]*>' "$home/TestResult.xml" 2>/dev/null)
passed=$(echo "$res" | grep -o ' passed="[0-9]*"' | grep -o '[0-9]*')
failed=$(echo "$res" | grep -o ' failed="[0-9]*"' | grep -o '[0-9]*')
echo "${passed:-0} passed, ${failed:-0} failed"
rm -rf "$home"
[ "$rc" -eq 0 ] && [ -n "$res" ]
