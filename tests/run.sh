#!/usr/bin/env bash
# Builds NoClick and its tests, then runs them under Mono on a virtual screen with a registry of their own.
set -eo pipefail
cd "$(dirname "$0")/.."
dotnet build tests -c Release -v q -nologo
runner=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
export HOME=$(mktemp -d) FONTCONFIG_FILE=$PWD/fonts.conf
# No sound card here: the beep goes to ALSA's null device.
echo 'pcm.!default { type null }' > $HOME/.asoundrc
xvfb-run -a -s "-screen 0 1280x1024x24" mono $runner tests/bin/Release/net48/NoClick.Tests.dll -parallel none -noshadow "$@" \
  | tee $HOME/xunit.log
awk '/ Total: / { gsub(",", ""); print $3 - $5 - $7 - $9 " passed, " $5 + $7 " failed" }' $HOME/xunit.log
