#!/bin/bash
# Starts a program of the suite with its stand-ins: the server stand-in (stubs/Server) as the
# HTTP proxy, and the simulator stand-in (stubs/Sim, Prepar3D.exe) playing a flight script,
# then stops both when the program ends. State (stored PIREPs, tracks, settings, certificate)
# stays in stubs/Server/state.
# Usage: stubs/run.sh IxteZo|TourGest [flight script|nosim]
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
state="${STATE:-$root/stubs/Server/state}"
port="${PORT:-18080}"
mkdir -p "$state/home"
export HOME="$state/home" MONO_IOMAP=all FSUIPC_MEMORY="$state/fsuipc.dat"
export http_proxy="http://127.0.0.1:$port" https_proxy="http://127.0.0.1:$port"
if [ ! -f "$state/ivao.pfx" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=api.ivao.aero" \
    -addext "subjectAltName=DNS:api.ivao.aero" -keyout "$state/ivao.key" -out "$state/ivao.pem" 2>/dev/null
  openssl pkcs12 -export -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 -passout pass: -inkey "$state/ivao.key" -in "$state/ivao.pem" -out "$state/ivao.pfx"
  cert-sync --quiet --user "$state/ivao.pem"
fi
# No sound card here: ALSA's default device is the null one, so the sounds play silently.
[ -f "$HOME/.asoundrc" ] || echo 'pcm.!default { type null }' > "$HOME/.asoundrc"
# Mono names a process after its runtime's file, so the simulator runs on a copy named Prepar3D.
[ -f "$state/Prepar3D" ] || cp "$(readlink -f "$(command -v mono)")" "$state/Prepar3D"
[ "$1" = "--setup" ] && exit 0
mono "$root/bin/Server.exe" "$port" "$root/stubs/Server/data" "$state" "$state/ivao.pfx" &
server=$!
sim=
rm -f "$FSUIPC_MEMORY"
if [ "$2" != "nosim" ]; then
  (cd "$root/bin" && exec "$state/Prepar3D" Prepar3D.exe ${2:+"$(realpath "$OLDPWD/$2" 2>/dev/null || echo "$2")"}) &
  sim=$!
fi
trap 'kill $server $sim 2>/dev/null; rm -f "$FSUIPC_MEMORY"' EXIT
sleep 1
cd "$root/bin" && mono "$1.exe"
