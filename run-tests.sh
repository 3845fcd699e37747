#!/usr/bin/env bash
# Builds everything, starts the SQL Server stand-in, runs every test assembly under Mono,
# stops the stand-in, and ends with the line "N passed, N failed".
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build Backend.slnx -nologo -v q -clp:ErrorsOnly || exit 1

# The SQL Server stand-in, on the port that the tests' connection string names.
dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll 1433 &
standin=$!
# The frame collector stand-in, storing what is posted to http://127.0.0.1:8123/ where the tests look.
export COLLECTOR_FOLDER=$(mktemp -d)
dotnet stubs/FrameCollector/bin/Debug/net10.0/FrameCollector.dll 8123 "$COLLECTOR_FOLDER" &
collector=$!
trap 'kill $standin $collector 2>/dev/null' EXIT
for port in 1433 8123; do
    for i in $(seq 50); do (echo > /dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.2; done
done

packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
results=$(mktemp -d)
status=0
for assembly in tests/*/bin/Debug/net48/*.Tests.dll tests/*/bin/Debug/net48/*.Tests.exe; do
    # No separate app domain: unloading one under Mono now and then hangs the runner after the last test.
    mono "$runner" "$assembly" -noshadow -noappdomain -xml "$results/$(basename "$assembly").xml" || status=1
done

count() { cat "$results"/*.xml | grep -o '<assembly [^>]*>' | grep -o " $1=\"[0-9]*\"" | grep -o '[0-9]*' | paste -sd+ | bc; }
passed=$(count passed)
failed=$(( $(count failed) + $(count errors) ))
echo "${passed:-0} passed, ${failed:-0} failed"
exit $status
