#!/usr/bin/env bash
# Builds the Engine.dll stand-in and all parts, then runs every test under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
make -C stubs/engine
dotnet build MailPrograms.slnx
packages="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')"
runner="${packages%/}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
passed=0 failed=0 status=0
for tests in tests/CSharpTests/bin/Debug/net48/CSharpTests.dll tests/VBTests/bin/Debug/net48/VBTests.dll; do
    xvfb-run -a mono "$runner" "$tests" -noshadow -parallel none | tee /tmp/xunit.out || status=1
    read -r total errors failures skipped < <(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' /tmp/xunit.out)
    passed=$((passed + ${total:-0} - ${errors:-0} - ${failures:-0} - ${skipped:-0}))
    failed=$((failed + ${errors:-1} + ${failures:-0}))
done
echo "$passed passed, $failed failed"
exit $status
