#!/bin/bash
# Builds, puts UpdateMeterijal.exe and the stand-in robno_materijal.exe 1.0.0.9 in a run folder
# (run/update/app), a newer robno_materijal 1.0.0.10 with its pdb and verzija.txt in the folder
# that a local file server serves, points the updater at that server and starts it.
# Options: --same  the same version on both sides (nothing to update);
#          --running  the old robno_materijal is started first (the updater asks).
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
run="$root/run/update"
old=1.0.0.9 new=1.0.0.10
for option in "$@"; do
    case "$option" in
        --same) old=$new ;;
        --running) running=1 ;;
    esac
done
dotnet build "$root/Biznis2023.slnx" -v q -nologo
rm -rf "$run"
mkdir -p "$run/app" "$run/server/robno2023/materijal" "$run/home"
cp -r "$root/002_UpdateMeterijal/src/bin/Debug/net48/." "$run/app/"
standin() { dotnet build "$root/stubs/MainProgram" -v q -nologo -p:AssemblyName=robno_materijal -p:Version=$1 -o "$2" >/dev/null; }
standin $old "$run/app"
standin $new "$run/server/robno2023/materijal"
echo $new > "$run/server/robno2023/materijal/verzija.txt"
port=$(python3 -c 'import socket; s=socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])')
python3 -m http.server --bind 127.0.0.1 --directory "$run/server" $port >/dev/null 2>&1 &
server=$!
trap 'kill $server' EXIT
sleep 1 # the server is listening by then
sed -i "s#https://downloads.example/robno2023/materijal/#http://127.0.0.1:$port/robno2023/materijal/#" "$run/app/UpdateMeterijal.exe.config"
export USERPROFILE="$run/home" MONO_IOMAP=all
cd "$run/app"
# Mono names a process after its runtime binary, so the old program runs under a copy of the
# runtime named robno_materijal: GetProcessesByName("robno_materijal") finds only such a process.
if [ -n "$running" ]; then
    cp "$(readlink -f "$(which mono)")" "$run/robno_materijal"
    "$run/robno_materijal" robno_materijal.exe &
    sleep 2
fi
mono UpdateMeterijal.exe
