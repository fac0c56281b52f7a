#!/bin/bash
# Builds, lays out a setup folder (run/setup) as the distribution would have it, and starts the
# setup there. Under Mono "C:\..." is a path under the current folder, so the folder C:/ there
# stands in for drive C:.
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
run="$root/run/setup"
dotnet build "$root/Biznis2023.slnx" -v q -nologo
rm -rf "$run"
mkdir -p "$run"/{dlls,izvrsni,inifile,data} "$run/C:/Program Files/Mitero/Robno2023/dlls" "$run/C:/Temp"
cp -r "$root/001_SetupBiznis2023/src/bin/Debug/net48/." "$run/"
cp "$root/stubs/MainProgram/bin/Debug/net48/Biznis11.exe" "$run/izvrsni/"
echo "biblioteka" > "$run/dlls/biblioteka.txt"
echo "podaci" > "$run/data/podaci.txt"
for ini in artikli:art kalkulacije:KALKULACIJE partneri:partneri prodaja:prodaja materijal:materijal androidpopis:firma servis:firma; do
    printf '[%s]\nverzija=2023\n' "${ini#*:}" > "$run/inifile/${ini%%:*}.ini"
done
mkdir -p "$(xdg-user-dir DESKTOP 2>/dev/null || echo "$HOME/Desktop")"
cd "$run"
MONO_IOMAP=all mono SetupBiznis2023.exe
