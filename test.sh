#!/usr/bin/env bash
# Builds every part (the C stand-ins with gcc) and runs all the tests with xunit's net48 console
# runner under mono and Xvfb. Ends with one line: N passed, N failed.
set -u
cd "$(dirname "$0")"
dotnet build Instruments.slnx -nologo -v q -clp:ErrorsOnly || exit 1
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
# A count from the summary of the results file that the runner wrote.
count() { echo "$summary" | grep -o " $1=\"[0-9]*\"" | grep -o '[0-9]*'; }
passed=0
failed=0
# 003 remembers its addresses in Mono's registry under HOME: the tests get one of their own.
home=$(mktemp -d)
trap 'rm -rf "$home"' EXIT
for tests in tests/CsharpTests/bin/Debug/net48/CsharpTests.dll tests/VbTests/bin/Debug/net48/VbTests.dll; do
    dir=$(dirname "$tests")
    rm -f "$dir/results.xml"
    (cd "$dir" && HOME="$home" xvfb-run -a mono "$runner" "$(basename "$tests")" -parallel none -noshadow -xml results.xml)
    if [ -f "$dir/results.xml" ]; then
        summary=$(grep -o '<assembly [^>]*' "$dir/results.xml")
        passed=$((passed + $(count passed)))
        failed=$((failed + $(count failed) + $(count errors)))
    else
        failed=$((failed + 1))
    fi
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
