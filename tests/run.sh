#!/usr/bin/env bash
# Builds every part, stub and test, starts the local FTP server and the bit.ly stand-in on
# loopback, runs the tests under Xvfb and ends with "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
root=$(pwd)
dotnet build hashTagMonitor.slnx -nologo -v q -clp:ErrorsOnly || exit 1

runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
work=$(mktemp -d)
export HOME="$work/home" MONO_IOMAP=all
mkdir -p "$HOME" "$work/ftp"
export FTP_TEST_SETTINGS="URL:127.0.0.1:2121
USER:tester
PASSWORD:secret
USEBINARY:true
PASSIVE:true"
python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -w -d "$work/ftp" -u tester -P secret >"$work/ftp.log" 2>&1 &
ftp_pid=$!
mono stubs/bitly/bin/Debug/net48/bitly.exe 8099 >"$work/bitly.log" 2>&1 &
bitly_pid=$!
export http_proxy=http://127.0.0.1:8099 no_proxy=localhost
sleep 2

cd tests/hashTagMonitor.Tests/bin/Debug/net48
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" hashTagMonitor.Tests.dll -parallel none 2>&1 | tee "$work/tests.log"
kill $ftp_pid $bitly_pid 2>/dev/null

summary=$(grep -E "Total: [0-9]+" "$work/tests.log" | tail -1)
total=$(echo "$summary" | sed -E 's/.*Total: ([0-9]+).*/\1/')
failed=$(echo "$summary" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
errors=$(echo "$summary" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
skipped=$(echo "$summary" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
[ -n "$summary" ] || { total=0; failed=1; errors=0; skipped=0; }
echo "$((total - failed - skipped)) passed, $((failed + errors)) failed"
[ $((failed + errors)) -eq 0 ]
