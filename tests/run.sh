#!/bin/bash
# Installs what the tests need (Mono, Xvfb), builds, and runs the tests under Xvfb with their own
# home folder (settings, ALSA sent to a file). Ends with a line "P passed, F failed".
set -e
cd "$(dirname "$0")/.."
if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y mono-devel libmono-system-windows-forms4.0-cil xvfb xauth
fi
dotnet build tests/QView.Tests/QView.Tests.vbproj -c Release
RUNNER=$(ls ~/.nuget/packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe)
export HOME=$(mktemp -d) DISPLAY=:97 MONO_IOMAP=all
echo 'pcm.!default { type file; slave.pcm "null"; file "/dev/null"; format "raw" }' > "$HOME/.asoundrc"
Xvfb :97 -screen 0 1280x1024x24 >/dev/null 2>&1 &
XVFB=$!
trap 'kill $XVFB' EXIT
sleep 1
mono "$RUNNER" tests/QView.Tests/bin/Release/net48/QView.Tests.dll --noresult --work="$HOME" | tee "$HOME/out.txt" || true
grep -o 'Test Count: [0-9]*, Passed: [0-9]*, Failed: [0-9]*' "$HOME/out.txt" | sed 's/.*Passed: \([0-9]*\), Failed: \([0-9]*\)/\1 passed, \2 failed/'
