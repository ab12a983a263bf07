#!/usr/bin/env bash
# Starts the program against the converter stand-in: the program in the PC's namespace on
# $DISPLAY, the stand-in in the foreground in the converter's namespace, its console being the
# device's serial side. When the stand-in ends (Ctrl+D or Ctrl+C), the program ends too.
set -u
cd "$(dirname "$0")"
. ./install.sh
install_missing mono-complete iproute2 || exit 1
. ./netns.sh
[ -f src/bin/Debug/net48/RemoraConfigurator.exe ] && [ -f stubs/ConverterStandIn/bin/Debug/net48/ConverterStandIn.exe ] ||
  { dotnet build src && dotnet build stubs/ConverterStandIn; } >/dev/null || exit 1
export MONO_IOMAP=all
settings=$(mktemp --suffix=.EXconfig)
cp stubs/converter.EXconfig "$settings"
netns_up rc || exit 1
ip netns exec rc-pc mono src/bin/Debug/net48/RemoraConfigurator.exe &
program=$!
trap 'kill $program 2>/dev/null; netns_down rc; rm -f "$settings"' EXIT
ip netns exec rc-conv mono stubs/ConverterStandIn/bin/Debug/net48/ConverterStandIn.exe "$settings"
