#!/usr/bin/env bash
# Builds the whole suite (APWR.sln) and runs every test project under Mono in Xvfb (run-x.sh),
# each test assembly in its own process (the parts keep shared state), in a fresh copy of the build
# output (tests/run/) made for each run of an assembly, so bin/ stays as the build makes it and a run
# that failed or was stopped leaves nothing for the next.
set -uo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build APWR.sln -nologo -v:q -clp:ErrorsOnly || exit 1
runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
root=$(pwd)
fresh() { cd "$root" && rm -rf tests/run && cp -a bin tests/run && cd tests/run; }
fresh || exit 1
passed=0; failed=0; status=0
for t in *.Tests.dll; do
  fresh || exit 1
  out=$(timeout 300 ../../run-x.sh mono "$runner" "$t" -noshadow -parallel none 2>&1)
  rc=$?
  if [ $rc -ne 0 ]; then
    # The forms run under Xvfb with timers; an assembly that failed is run once more to tell a
    # fault from a run that lost a race with the display.
    echo "$out" | grep -E '\[FAIL\]|Total:'
    echo "$t: failed or stopped (exit $rc), run once more"
    fresh || exit 1
    out=$(timeout 300 ../../run-x.sh mono "$runner" "$t" -noshadow -parallel none 2>&1)
    rc=$?
  fi
  echo "$out" | grep -v '^\s*at '
  line=$(echo "$out" | grep -E "Total: [0-9]+" | tail -1)
  if [ -z "$line" ]; then status=1; failed=$((failed + 1)); echo "$t: the runner ended without a summary"; continue; fi
  total=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/')
  errs=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
  fails=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
  bad=$((errs + fails))
  skip=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
  passed=$((passed + total - bad - skip)); failed=$((failed + bad))
  [ $rc -ne 0 ] && status=1
done
echo "$passed passed, $failed failed"
exit $status
