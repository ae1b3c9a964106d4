#!/bin/sh
# Stand-in for a GoStream switcher on the LAN (a device): Debian's python3-pyftpdlib serves
# stubs/switcher by anonymous FTP on port 21, as the switcher serves its SD card.
# Runs the given command beside it, as root: two network namespaces joined by a veth pair on a
# private /24 of their own (the program's side 10.77.0.1, the switcher's 10.77.0.2), so the
# program's LAN search finds the switcher and its pings reach nothing outside. Both are removed
# at the end.
#   usage: stubs/run-with-switcher.sh COMMAND [ARG...]
[ $# -gt 0 ] || { echo "usage: $0 COMMAND [ARG...]" >&2; exit 2; }
here=$(cd "$(dirname "$0")" && pwd)
app=gsapp$$ sw=gssw$$
cleanup() {
    [ -n "$ftp" ] && kill "$ftp" 2>/dev/null
    ip netns del $app 2>/dev/null
    ip netns del $sw 2>/dev/null
}
trap cleanup EXIT INT TERM
set -e
ip netns add $app
ip netns add $sw
ip link add vapp$$ type veth peer name vsw$$
ip link set vapp$$ netns $app
ip link set vsw$$ netns $sw
ip -n $app addr add 10.77.0.1/24 dev vapp$$
ip -n $sw addr add 10.77.0.2/24 dev vsw$$
for n in $app $sw; do ip -n $n link set lo up; done
ip -n $app link set vapp$$ up
ip -n $sw link set vsw$$ up
ip netns exec $sw /usr/bin/python3 -m pyftpdlib -p 21 -d "$here/switcher" >/dev/null 2>&1 &
ftp=$!
sleep 1
set +e
ip netns exec $app "$@"
rc=$?
exit $rc
