#!/usr/bin/env bash
# Builds every test project under tests/ (and with it the parts they test), then runs them under
# Mono and Xvfb with xunit's console runner. Ends with one line: "N passed, N failed".
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
runner=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe 2>/dev/null)
results=$(mktemp -d)
status=0
dlls=()
for proj in */*.csproj */*.vbproj; do
  [ -f "$proj" ] || continue
  if ! dotnet build "$proj" -nologo -v q -clp:ErrorsOnly; then
    echo "BUILD FAILED: $proj"; status=1; continue
  fi
  dlls+=("$(dirname "$proj")/bin/Debug/$(basename "${proj%.*}").dll")
done
[ -n "$runner" ] || runner=$(ls -d "$HOME"/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
for dll in "${dlls[@]}"; do
  name=$(basename "$dll" .dll)
  # Each test assembly gets its own home folder, so the program's working folders start fresh.
  home=$(mktemp -d)
  HOME="$home" xvfb-run -a -s "-screen 0 1280x1024x24" \
    timeout 1200 mono "$runner" "$dll" -parallel none -noshadow -xml "$results/$name.xml" || status=1
done
python3 - "$results" <<'PY'
import glob, sys, xml.etree.ElementTree as ET
p = f = 0
for x in glob.glob(sys.argv[1] + "/*.xml"):
    for a in ET.parse(x).getroot().iter("assembly"):
        p += int(a.get("passed", 0)); f += int(a.get("failed", 0)) + int(a.get("errors", 0))
print(f"{p} passed, {f} failed")
PY
exit $status
