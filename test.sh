#!/bin/bash
# Builds the program, its stand-ins and tests, then runs all tests under Mono in Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build ExAttachments.slnx
MONO_IOMAP=all xvfb-run -a mono "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Debug/net48/ExAttachments.Tests.dll -noshadow -parallel none
