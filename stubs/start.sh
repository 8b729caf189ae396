#!/usr/bin/env bash
# Stand-in for the CAN-FD adapter's serial line: runs the program (or the command given after the
# mode) with a /dev of its own, so that the machine's own /dev/ttyS0 is never seen or opened.
#   sim:     no serial port at all; the program starts in its simulation mode.
#   adapter: the only serial port is /dev/ttyS0, one end of a socat pty pair (MSCOMM_PORT names it);
#            the adapter's end is /tmp/canfd-adapter: read what the program sent there, write replies.
# Usage: bash stubs/start.sh sim|adapter [command ...]
set -eu
root=$(cd "$(dirname "$0")/.." && pwd)
mode=${1:?usage: start.sh sim|adapter [command ...]}
shift
[ $# -gt 0 ] || set -- mono "$root/src/bin/Debug/net48/Project1.exe"

link=""
if [ "$mode" = adapter ]; then
    rm -f /tmp/canfd-port /tmp/canfd-adapter
    socat pty,raw,echo=0,link=/tmp/canfd-port pty,raw,echo=0,link=/tmp/canfd-adapter &
    socat_pid=$!
    trap 'kill $socat_pid 2>/dev/null' EXIT
    for _ in $(seq 50); do [ -e /tmp/canfd-port ] && [ -e /tmp/canfd-adapter ] && break; sleep 0.1; done
    link=$(readlink -f /tmp/canfd-port)
    export MSCOMM_PORT=/dev/ttyS0
elif [ "$mode" != sim ]; then
    echo "unknown mode: $mode (sim or adapter)" >&2
    exit 2
fi

unshare -m bash -s "$link" "$@" <<'EOF'
set -e
link=$1; shift
dev=$(mktemp -d)
mount -t tmpfs tmpfs "$dev"
for n in null zero random urandom tty; do touch "$dev/$n"; mount --bind "/dev/$n" "$dev/$n"; done
mkdir "$dev/pts" "$dev/shm"
mount --bind /dev/pts "$dev/pts"
mount --bind /dev/shm "$dev/shm"
ln -s pts/ptmx "$dev/ptmx"
[ -z "$link" ] || ln -s "$link" "$dev/ttyS0"
mount --rbind "$dev" /dev
exec "$@" < /dev/null
EOF
