#!/usr/bin/env bash
# Builds every part, stub and test, starts the local FTP server and the bit.ly stand-in on
# loopback, runs the tests under Xvfb and ends with "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
root=$(pwd)
dotnet build hashTagMonitor.slnx -nologo -v q -clp:ErrorsOnly || { echo "0 passed, 1 failed"; exit 1; }

runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
work=$(mktemp -d)
export HOME="$work/home" MONO_IOMAP=all
mkdir -p "$HOME" "$work/ftp"
export FTP_TEST_ROOT="$work/ftp" FTP_TEST_SETTINGS="URL:127.0.0.1:2121
USER:tester
PASSWORD:secret
USEBINARY:true
PASSIVE:true"
/usr/bin/python3 tests/ftp-server.py "$work/ftp" 2121 >"$work/ftp.log" 2>&1 &
ftp_pid=$!
mono stubs/bitly/bin/Debug/net48/bitly.exe 8099 >"$work/bitly.log" 2>&1 &
bitly_pid=$!
export http_proxy=http://127.0.0.1:8099 no_proxy=localhost,127.0.0.1
# A recording xdg-open first on PATH shows what went to the browser or mail program.
mkdir -p "$work/bin"
printf '#!/bin/sh\necho "$@" >> "$HOME/xdg-open.log"\n' > "$work/bin/xdg-open"
chmod +x "$work/bin/xdg-open"
export PATH="$work/bin:$PATH"
sleep 2

cd tests/hashTagMonitor.Tests/bin/Debug/net48
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" hashTagMonitor.Tests.dll -parallel none -noappdomain -verbose 2>&1 | tee "$work/tests.log"
kill $ftp_pid $bitly_pid 2>/dev/null

# Counted from the per-test lines, which stand even if Mono's WinForms finalizers end the run late.
finished=$(grep -c "\[FINISHED\]" "$work/tests.log")
failed=$(grep -c "\[FAIL\]" "$work/tests.log")
passed=$((finished - failed))
[ "$finished" -gt 0 ] || failed=1
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
