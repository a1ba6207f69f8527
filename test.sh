#!/usr/bin/env bash
# Builds every part and test project in MathsRevision.slnx, then runs each part's Tests.exe with
# mono, passing "Maths Revision V1.0" as the revision menu did. Needs a display: without DISPLAY it
# runs itself again under xvfb-run. The last line is the total "N passed, N failed".
set -u
cd "$(dirname "$0")"
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a -s "-screen 0 1280x1024x24" "$0" "$@"; fi
export MONO_IOMAP=all
dotnet build MathsRevision.slnx -nologo -v q || exit 1
passed=0; failed=0; rc=0
for exe in */tests/bin/Debug/net48/Tests.exe; do
  echo "== ${exe%%/*}"
  out=$(cd "$(dirname "$exe")" && timeout 600 mono Tests.exe Maths Revision V1.0 2>&1); code=$?
  echo "$out"
  line=$(echo "$out" | grep -E '^[0-9]+ passed, [0-9]+ failed$' | tail -n 1)
  if [ -z "$line" ]; then failed=$((failed + 1)); rc=1; continue; fi
  passed=$((passed + $(echo "$line" | cut -d' ' -f1))); failed=$((failed + $(echo "$line" | cut -d' ' -f3)))
  [ "$code" -eq 0 ] || rc=1
done
echo "$passed passed, $failed failed"
exit $rc
