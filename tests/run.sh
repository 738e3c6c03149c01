#!/usr/bin/env bash
# Builds the plug-in, the ArcObjects stand-in and the tests, then runs the tests under Mono and
# Xvfb. Settings files (prev.ctp, unique.ctp) go to a fresh temp folder.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build ColorToolPro9.Tests.vbproj -nologo -v quiet
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
export MONO_IOMAP=all TMPDIR=$(mktemp -d)
status=0
xvfb-run -a mono "$runner" bin/Debug/net48/ColorToolPro9.Tests.dll -noshadow -xml "$TMPDIR/results.xml" || status=$?
if [ -f "$TMPDIR/results.xml" ]; then
  total=$(grep -o 'total="[0-9]*"' "$TMPDIR/results.xml" | head -1 | tr -dc 0-9)
  failed=$(grep -o 'failed="[0-9]*"' "$TMPDIR/results.xml" | head -1 | tr -dc 0-9)
  errors=$(grep -o 'errors="[0-9]*"' "$TMPDIR/results.xml" | head -1 | tr -dc 0-9)
  skipped=$(grep -o 'skipped="[0-9]*"' "$TMPDIR/results.xml" | head -1 | tr -dc 0-9)
  echo "$((total - failed - skipped)) passed, $((failed + errors)) failed, $skipped skipped"
fi
exit $status
