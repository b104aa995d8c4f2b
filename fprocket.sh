#!/usr/bin/env bash
# Installs what the program needs (Debian), builds it with its Windows stand-ins from stubs/ and
# starts it under Mono: ./fprocket.sh. With "test", builds and runs the tests instead.
set -euo pipefail
cd "$(dirname "$0")"
packages="mono-runtime mono-devel libmono-system-windows-forms4.0-cil libmono-system-xml-linq4.0-cil xvfb xauth fonts-dejavu-core"
dpkg -s $packages >/dev/null 2>&1 || { apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y $packages; }
# Windows always has the Winlogon key that the Shell option writes to; Mono's registry starts without it.
mkdir -p "$HOME/.mono/registry/CurrentUser/software/microsoft/windows nt/currentversion/winlogon"
# The profile stand-in looks up a bare INI file name in WINDIR, as Windows does in its own folder.
export MONO_IOMAP=all WINDIR="${WINDIR:-$PWD/windows}"
mkdir -p "$WINDIR"
display=()
[ -n "${DISPLAY:-}" ] || display=(xvfb-run -a -s "-screen 0 1280x800x24")
if [ "${1:-}" = test ]; then
  dotnet build tests -c Release -nologo -v q
  cd tests/bin/Release/net48
  exec "${display[@]}" mono xunit.console.exe FPRocket.Tests.dll -noshadow -parallel none
fi
dotnet build src -c Release -nologo -v q
exec "${display[@]}" mono src/bin/Release/net48/FPRocket.exe
