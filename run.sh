#!/usr/bin/env bash
# ./run.sh test    builds the program and runs all its tests under Xvfb
# ./run.sh start   builds the program and starts it on $DISPLAY
# Both run against the licence server stand-in, stubs/LicenseServer, on 127.0.0.1:1100.
set -eu
cd "$(dirname "$0")"
mkdir -p out
dotnet build stubs/LicenseServer -o out/stub -nologo -v q
mono out/stub/LicenseServer.exe > out/stub.log &
STUB=$!
trap 'kill $STUB' EXIT
for i in $(seq 50); do grep -q listening out/stub.log && break; sleep 0.2; done
case "${1:-}" in
test)
    xvfb-run -a dotnet test tests/SynergyPDF.Tests ;;
start)
    dotnet build src -o out/app -nologo -v q
    sed -i 's/"ActivationHost" value="[^"]*"/"ActivationHost" value="127.0.0.1"/' out/app/SynergyPDF.exe.config
    mono out/app/SynergyPDF.exe ;;
*)
    echo "usage: ./run.sh test|start" >&2; exit 2 ;;
esac
