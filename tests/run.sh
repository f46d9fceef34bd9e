#!/usr/bin/env bash
# Installs what a new machine lacks, builds every project, starts the stand-in servers (stubs/start.sh)
# and runs the tests on Mono under Xvfb, with a fresh settings folder and nothing reached but 127.0.0.1.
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
bash stubs/start.sh services
out=tests/RalraNia.Tests/bin/Debug/net48
# The runner runs from the tests' folder, so the program's own folder (Saved\, rules.txt) is that one.
cp "$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: //')"xunit.runner.console/2.9.3/tools/net48/* "$out/"
cp RalraNia/bin/Debug/net48/libwininet.so "$out/"
export HOME="$(mktemp -d)" MONO_IOMAP=all http_proxy=http://127.0.0.1:${VERIFIER_PORT:-8642} RESOLV_CONF="$PWD/stubs/resolv.conf"
# -noreset: Mono opens the display once and closes it before it opens it for the windows; a server
# reset between the two would refuse the second.
cd "$out" && xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" mono xunit.console.exe RalraNia.Tests.dll -noappdomain
