#!/usr/bin/env bash
# Builds every part, then runs the tests under Mono and Xvfb and prints "N passed, N failed".
set -eu
cd "$(dirname "$0")/.."
dotnet build GearDictate.slnx -nologo -clp:ErrorsOnly
export MONO_IOMAP=all ALSA_CONFIG_PATH="$PWD/stubs/SoundCard/asoundrc"
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
mkdir -p TestResults
status=0
timeout 1800 xvfb-run -a mono "$runner" bin/GearDictate4.Tests/GearDictate4.Tests.dll -xml TestResults/results.xml -noshadow || status=$?
python3 - <<'PY'
import xml.etree.ElementTree as ET
a = ET.parse("TestResults/results.xml").getroot().find("assembly")
print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed")
PY
exit $status
