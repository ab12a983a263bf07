#!/usr/bin/env bash
# The test command: installs what is missing, builds, and runs the tests under Mono in Xvfb,
# inside two network namespaces (netns.sh), with the converter stand-in in the converter's one.
# No broadcast leaves the machine.
set -u
cd "$(dirname "$0")/.."
. ./install.sh
install_missing mono-complete xvfb xauth iproute2 || exit 1
dotnet build stubs/ConverterStandIn -v q -nologo && dotnet build tests -v q -nologo || exit 1
. ./netns.sh
work=$(mktemp -d)
cp stubs/converter.EXconfig "$work/converter.EXconfig"
mkfifo "$work/in"
netns_up rct || exit 1
# The stand-in reads its serial side from the fifo and prints what the network sends it.
ip netns exec rct-conv mono stubs/ConverterStandIn/bin/Debug/net48/ConverterStandIn.exe "$work/converter.EXconfig" \
  <"$work/in" >"$work/out" 2>"$work/log" &
standin=$!
exec 3>"$work/in"
trap 'exec 3>&-; kill $standin 2>/dev/null; netns_down rct; rm -rf "$work"' EXIT
export STANDIN_IN="$work/in" STANDIN_OUT="$work/out" CONVERTER_IP=10.47.0.2 MONO_IOMAP=all
runner=$(find "$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: //')/xunit.runner.console/2.9.3" -name xunit.console.exe -path '*net472*')
ip netns exec rct-pc timeout 900 xvfb-run -a mono "$runner" tests/bin/Debug/net48/RemoraConfigurator.Tests.dll -parallel none -noshadow "$@" | tee "$work/result"
status=${PIPESTATUS[0]}
grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+' "$work/result" |
  awk '{t=$2+0; e=$4+0; f=$6+0; print "xunit: " t-e-f " passed, " e+f " failed"}'
exit $status
