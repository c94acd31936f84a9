#!/usr/bin/env bash
# Builds the whole suite (Enterprise.sln and the native stand-ins) and runs every test project
# under Mono with xunit's console runner inside xvfb-run. Prints "N passed, N failed" at the end.
set -u
cd "$(dirname "$0")"
export LANG=it_IT.UTF-8 MONO_IOMAP=all
export BROWSER=true   # a folder or file the program opens (xdg-open) opens nothing during the tests
for mk in stubs/*/Makefile; do [ -f "$mk" ] && { make -s -C "$(dirname "$mk")" || exit 1; }; done
dotnet build Enterprise.sln -nologo -v q -c Debug || exit 1
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
passed=0; failed=0; rc=0
for proj in tests/*.Tests/*.??proj; do
  name=$(basename "${proj%.*}")
  grep -q "$name\.[cv][sb]proj" Enterprise.sln || continue   # not in the build yet (README)
  dll=$(dirname "$proj")/bin/Debug/$name.dll
  [ -f "$dll" ] || { echo "missing $dll"; failed=$((failed+1)); rc=1; continue; }
  # -noreset: Mono connects to the X server twice; a server that resets when the first
  # connection closes can refuse the second ("Could not open display").
  timeout 900 xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" mono "$runner" "$dll" -noshadow -parallel none > "$dll.log" 2>&1; code=$?
  pkill -f "$PWD/stubs/" 2>/dev/null   # a stand-in that a test left running
  out=$(cat "$dll.log"); echo "$out" | tail -n 40
  line=$(echo "$out" | grep -E "=== TEST EXECUTION SUMMARY" -A 20 | grep -Eo "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+" | tail -1)
  if [ -z "$line" ]; then failed=$((failed+1)); rc=1; continue; fi
  t=$(echo "$line" | sed -E 's/Total: ([0-9]+).*/\1/'); e=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
  f=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/'); s=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
  passed=$((passed + t - f - s)); failed=$((failed + f + e))
  # Mono aborts its background threads at exit: an abort that meets the timer thread inside its
  # sort is reported after the summary as an unhandled exception (exit code 1), not a test's result.
  after=$(echo "$out" | sed -n '/=== TEST EXECUTION SUMMARY/,$p')
  [ $code -eq 1 ] && [ $((f + e)) -eq 0 ] && echo "$after" | grep -q "ThreadAbortException" \
    && echo "$after" | grep -q "Timer+Scheduler.SchedulerThread" && code=0
  [ $code -ne 0 ] && rc=1
done

# Each library's example, run against its stand-in (a run that ends with exit code 0 passes).
tmp=$(mktemp -d)
example() { local name=$1; shift
  if (timeout 120 "$@") >"$tmp/$name.log" 2>&1; then passed=$((passed+1)); echo "example $name: ok"
  else failed=$((failed+1)); rc=1; echo "example $name: FAILED"; tail -n 20 "$tmp/$name.log"; fi; }
serve() { "$@" >"$tmp/serve.log" 2>&1 & sleep 3; }
example IngenicoClass bash -c 'cd examples/IngenicoClass/bin/Debug && mono IngenicoExample.exe'
echo installer > "$tmp/setup.exe"
serve mono stubs/UpdateServer/bin/Debug/UpdateServer.exe 18790 "$tmp/setup.exe"
example FensaVan mono examples/FensaVan/bin/Debug/FensaVanExample.exe http://127.0.0.1:18790/business_updates.xml
kill $! 2>/dev/null
serve mono stubs/PaymentsApi/bin/Debug/PaymentsApi.exe 18765
code=$(grep -m1 -o "activation code [A-Z0-9]*" "$tmp/serve.log" | awk '{print $3}')
example NordaVio bash -c "cd $tmp && ZALMERO_API_URL=http://127.0.0.1:18765 mono $PWD/examples/NordaVio/bin/Debug/NordaVio.Example.exe $code"
kill $! 2>/dev/null
serve mono stubs/FiscalPrinter/bin/Debug/FiscalPrinterStub.exe --tcp 19101
example FiscalPrinter mono examples/FiscalPrinter/bin/Debug/FiscalPrinterExample.exe tcp 127.0.0.1 19101
kill $! 2>/dev/null
rm -rf "$tmp"

echo "$passed passed, $failed failed"
exit $rc
