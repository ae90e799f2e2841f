#!/usr/bin/env bash
# Builds the program, its tests and the stand-ins, then runs every test under Xvfb, with the
# modem-line library preloaded and a scratch HOME for the user ini.
set -e
cd "$(dirname "$0")/.."
dotnet build -nologo -v q tests/QuareNor.Tests.vbproj
bash stubs/start-device.sh build
# The runner starts from the tests' folder, so that, as in the program, the files that ship beside
# the executable (default.fenneria, help.html) are found there.
out=tests/bin/Debug/net48
cp "$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')"xunit.runner.console/2.9.3/tools/net48/* "$out/"
export HOME=$(mktemp -d) LD_PRELOAD=$PWD/stubs/bin/ptyioctl.so
# Xvfb picks a free display and names it once it is ready.
Xvfb -displayfd 3 -screen 0 1024x768x24 -nolisten tcp 3>"$HOME/display" &
trap 'kill $!' EXIT
until [ -s "$HOME/display" ]; do sleep 0.1; done
export DISPLAY=:$(cat "$HOME/display")
set +e
mono "$out/xunit.console.exe" "$out/QuareNor.Tests.dll" -parallel none -noshadow "$@" | tee "$HOME/out.txt"
rc=${PIPESTATUS[0]}
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$HOME/out.txt" |
  while read -r t e f s; do echo "$((t - e - f - s)) passed, $((e + f)) failed"; done
exit $rc
