#!/usr/bin/env bash
# Installs what a new machine lacks, builds every project and runs the tests on Mono under Xvfb.
set -eo pipefail
cd "$(dirname "$0")/.."
need=""
for pkg in mono-complete xvfb xauth dnsmasq gcc; do
    dpkg -s "$pkg" >/dev/null 2>&1 || need="$need $pkg"
done
if [ -n "$need" ]; then
    apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
dotnet build RalraNia.sln -nologo -v quiet
runner="$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: //')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export HOME="$(mktemp -d)" MONO_IOMAP=all
xvfb-run -a mono "$runner" tests/RalraNia.Tests/bin/Debug/net48/RalraNia.Tests.dll -noappdomain
