#!/usr/bin/env bash
# Builds the whole suite (APWR.sln) and runs every test project under Mono in Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build APWR.sln -nologo -v:q -clp:ErrorsOnly
runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
tests=$(ls bin/*.Tests.dll)
xvfb-run -a mono "$runner" $tests -noshadow -parallel none
