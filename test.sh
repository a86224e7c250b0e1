#!/bin/bash
# Builds everything (native stand-ins, the solution) and runs all tests under Mono and Xvfb.
set -e
cd "$(dirname "$0")"
make -s -C stubs/native
dotnet build PR2Suite.sln -v q -nologo
export MONO_IOMAP=all LD_LIBRARY_PATH="$PWD/stubs/native/out${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
export PR2W32_LOG="${PR2W32_LOG:-$PWD/bin/pr2w32.log}"
RUNNER="$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: *//')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export RUNNER
# Scan2File and the samples save to the user's Pictures folder, as a Windows profile has.
mkdir -p "$HOME/Pictures"
rm -f bin/tests.log
# The tests run in a network namespace that has only loopback: no packet leaves this machine.
unshare -rn bash -c 'ip link set lo up; rc=0
for t in bin/CSTests/CSTests.dll bin/VBTests/VBTests.dll; do
  xvfb-run -a -s "-screen 0 1280x1024x24" mono "$RUNNER" "$t" -parallel none -noshadow | tee -a bin/tests.log
  [ "${PIPESTATUS[0]}" = 0 ] || rc=1
done
exit $rc' && rc=0 || rc=1
# One closing line for all assemblies: N passed, N failed.
awk -F'[:,] *' '/Total: [0-9]+, Errors/ { t += $2; e += $4; f += $6; s += $8 }
  END { printf "%d passed, %d failed, %d skipped\n", t - e - f - s, e + f, s }' bin/tests.log
exit $rc
