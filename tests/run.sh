#!/usr/bin/env bash
# Builds the three programs with their tests, then runs each part's tests in a process of its own
# under Mono and Xvfb, without app domains (Mono's GDI+ is gone when a domain unloads).
set -euo pipefail
cd "$(dirname "$0")/.."
export LANG=pt_BR.UTF-8 MONO_IOMAP=all
projects=(Updater JaltaVio Player)
for p in "${projects[@]}"; do
  dotnet build -nologo -v q "tests/$p.Tests/$p.Tests.vbproj"
done
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
failed=0
for p in "${projects[@]}"; do
  timeout 1800 xvfb-run -a mono "$runner" "tests/$p.Tests/bin/Debug/$p.Tests.dll" -parallel none -appdomains denied || failed=1
done
exit $failed
