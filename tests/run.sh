#!/bin/bash
# Builds the solution, runs every test assembly under Mono inside Xvfb and prints "N passed, N failed".
cd "$(dirname "$0")/.." || exit 1
dotnet build Editors.sln -v q -nologo || exit 1
export MONO_IOMAP=all PATH="$PWD/stubs/bin:$PATH"
passed=0; failed=0
for dll in tests/*/bin/Debug/net48/*.Tests.dll; do
  dir=$(dirname "$dll")
  out=$(cd "$dir" && timeout 1500 xvfb-run -a mono xunit.console.exe "$(basename "$dll")" -noappdomain -noshadow -parallel none 2>&1)
  echo "$out"
  sum=$(echo "$out" | grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' | tail -1)
  read -r t e f s <<< "$(echo "$sum" | tr -dc '0-9 ' | tr -s ' ')"
  if [ -z "$sum" ]; then failed=$((failed + 1)); else passed=$((passed + t - f - s)); failed=$((failed + f + e)); fi
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
