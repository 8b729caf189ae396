#!/usr/bin/env bash
# Builds the program and its tests, then runs each test class in the mode it needs (stubs/start.sh).
set -eu
cd "$(dirname "$0")/.."
dotnet build tests
for run in "sim SimulationTests" "adapter AdapterTests" "adapter ClosingTests"; do
    set -- $run
    xvfb-run -a -s "-screen 0 2100x1000x24" bash stubs/start.sh "$1" \
        dotnet test tests --no-build --filter "FullyQualifiedName~Project1.$2"
done
