#!/usr/bin/env bash
# Builds the three programs with their tests, then runs the tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
export LANG=pt_BR.UTF-8 MONO_IOMAP=all
projects=(Updater JaltaVio Player)
dlls=()
for p in "${projects[@]}"; do
  dotnet build -nologo -v q "tests/$p.Tests/$p.Tests.vbproj"
  dlls+=("tests/$p.Tests/bin/Debug/$p.Tests.dll")
done
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
timeout 2400 xvfb-run -a mono "$runner" "${dlls[@]}" -parallel none -appdomains denied
