#!/bin/bash
# Builds everything and runs the tests under Mono and Xvfb; prints "N passed, N failed".
set -e
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -c Release -nologo -v q
dotnet build example/Example.vbproj -c Release -nologo -v q
export XDG_CONFIG_HOME=$(mktemp -d)
export XDG_DATA_HOME="$XDG_CONFIG_HOME/share"
export MONO_IOMAP=all
export IXVADEX_DATA="$PWD/data/OPTi-P2V2"
RUNNER=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
# A fresh home with a desktop folder, where the file dialogs start.
export HOME="$XDG_CONFIG_HOME/home"
mkdir -p "$HOME/Desktop"
set +e
timeout 1200 mono "$RUNNER" tests/bin/Release/net48/IxvaDex.Tests.dll -parallel none -noshadow -xml "$XDG_CONFIG_HOME/results.xml" "$@" | tee "$XDG_CONFIG_HOME/out.txt"
python3 - "$XDG_CONFIG_HOME/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    r = ET.parse(sys.argv[1]).getroot()
    p = sum(int(a.get("passed", 0)) for a in r.iter("assembly"))
    f = sum(int(a.get("failed", 0)) + int(a.get("errors", 0)) for a in r.iter("assembly"))
except Exception:
    p, f = 0, 1
print(f"{p} passed, {f} failed")
sys.exit(1 if f or not p else 0)
PY
