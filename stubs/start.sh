#!/bin/bash
# Starts the stand-ins for the servers RalraNia calls, each only if nothing else listens on its port:
# dnsmasq on 127.0.0.1:53 with the MX records of Server/mailservers.txt (a domain without a mail
# server gets the "no mail" record "MX 0 ."), and the verifier server (Server/, built by dotnet build)
# on port VERIFIER_PORT (default 8642), its log in /tmp/ralrania-verifier.log.
# "start.sh services" returns then; with no argument it runs the program with that server as its
# HTTP proxy and 127.0.0.1 as the DNS server that the WMI stand-in reports.
stubs=$(cd "$(dirname "$0")" && pwd)
port=${VERIFIER_PORT:-8642}
listening() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }

# What an earlier start left running (its data perhaps in a clone deleted since) is stopped first.
for pidfile in /tmp/ralrania-dnsmasq.pid /tmp/ralrania-verifier.pid; do
    pid=$(cat "$pidfile" 2>/dev/null) && kill "$pid" 2>/dev/null || continue
    for _ in $(seq 50); do kill -0 "$pid" 2>/dev/null || break; sleep 0.1; done
done

if ! listening 53; then
    mx=()
    while read -r domain server preference; do
        if [ -n "$server" ]; then mx+=("--mx-host=$domain,$server,${preference:-10}")
        elif [ -n "$domain" ]; then mx+=("--mx-host=$domain,.,0"); fi
    done < "$stubs/Server/mailservers.txt"
    dnsmasq -C /dev/null --no-resolv --no-hosts --listen-address=127.0.0.1 --bind-interfaces --port=53 \
        --pid-file=/tmp/ralrania-dnsmasq.pid "${mx[@]}" || exit 1
fi

if ! listening "$port"; then
    (cd "$stubs/Server" && exec mono bin/Debug/net48/VerifierServer.exe "$port") > /tmp/ralrania-verifier.log 2>&1 &
    echo $! > /tmp/ralrania-verifier.pid
    for _ in $(seq 50); do listening "$port" && break; sleep 0.2; done
    listening "$port" || { echo "verifier server did not start, see /tmp/ralrania-verifier.log" >&2; exit 1; }
fi

[ "$1" = services ] && exit 0
cd "$stubs/../RalraNia/bin/Debug/net48" &&
    http_proxy=http://127.0.0.1:$port MONO_IOMAP=all RESOLV_CONF="$stubs/resolv.conf" exec mono RalraNia.exe
