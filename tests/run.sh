#!/usr/bin/env bash
# Builds the program, its stubs and the tests, then runs each test in a process of its own (a fresh
# start of the program, as a user starts it) under Mono in a virtual display.
set -euo pipefail
cd "$(dirname "$0")/.."
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a -s "-screen 0 1280x1024x24" bash "$0" "$@"; fi
dotnet build tests/iDumpClassic2013.Tests -o out/tests
export MONO_IOMAP=all
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
tests=$(python3 - <<'PY'
import glob, re
for f in sorted(glob.glob('tests/iDumpClassic2013.Tests/*.vb')):
    cls, fact = None, False
    for line in open(f, encoding='utf-8'):
        m = re.match(r'\s*Public Class (\w+)', line)
        if m: cls = m.group(1)
        if '<Fact>' in line: fact = True
        m = re.match(r'\s*Public Sub (\w+)\(', line)
        if m and fact: print(f'iDumpClassic2013.Tests.{cls}.{m.group(1)}'); fact = False
PY
)
passed=0; failed=0
for t in $tests; do
  [ -n "${1:-}" ] && [[ "$t" != *"$1"* ]] && continue
  rm -f "out/tests/$t.xml"
  timeout 300 mono "$runner" out/tests/iDumpClassic2013.Tests.dll -parallel none -method "$t" -xml "out/tests/$t.xml" > "out/tests/$t.log" 2>&1 || true
  # Judged by the runner's report: Mono may still fail while the process shuts down after it.
  if grep -q ' passed="1" failed="0" .* errors="0"' "out/tests/$t.xml" 2>/dev/null; then
    passed=$((passed + 1)); echo "PASS $t"
  else
    failed=$((failed + 1)); echo "FAIL $t"; grep -v '^\s*$' "out/tests/$t.log" | sed -n '/\[FAIL\]/,/Finished:/p' | head -40
  fi
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$passed" -gt 0 ]
