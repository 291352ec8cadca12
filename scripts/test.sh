#!/usr/bin/env bash
# Builds the program, its stand-ins and the example, and runs the tests under Mono on Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/setup.sh
if [ -z "${DISPLAY:-}" ]; then
  # Xvfb picks a free display and writes its number once it takes connections; -noreset keeps it
  # from resetting between clients. The trap waits for it to end.
  number=$(mktemp)
  Xvfb -displayfd 3 -noreset -screen 0 1280x1024x24 3>"$number" >/dev/null 2>&1 &
  xvfb=$!
  trap 'kill $xvfb; wait $xvfb || true; rm -f "$number"' EXIT
  for i in $(seq 100); do [ -s "$number" ] && break; sleep 0.1; done
  export DISPLAY=:$(cat "$number")
fi
export MONO_IOMAP=all
dotnet build examples/SliderHost -nologo -v q
set +e
dotnet test tests/DualUpdater.Tests -nologo 2>&1 | tee /tmp/dualupdater-test.log
rc=${PIPESTATUS[0]}
set -e
summary=$(grep -Eo 'Failed: +[0-9]+, Passed: +[0-9]+' /tmp/dualupdater-test.log | tail -n 1)
failed=$(echo "$summary" | grep -Eo 'Failed: +[0-9]+' | grep -Eo '[0-9]+' || echo 0)
passed=$(echo "$summary" | grep -Eo 'Passed: +[0-9]+' | grep -Eo '[0-9]+' || echo 0)
echo "${passed:-0} passed, ${failed:-0} failed"
exit "$rc"
