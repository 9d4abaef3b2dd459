#!/usr/bin/env bash
# Builds the client and its tests, then runs the tests one at a time under Xvfb, with a HOME of
# their own so that Mono's registry (~/.mono/registry) starts empty.
set -e
cd "$(dirname "$0")/.."
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
dotnet build tests/GalveNia.Tests -nologo -v q
export HOME=$(mktemp -d)
mkdir -p "$HOME/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run"
MONO_IOMAP=all xvfb-run -a mono "$runner" tests/GalveNia.Tests/bin/Debug/net48/GalveNia.Tests.dll -parallel none -noshadow -appdomains denied
