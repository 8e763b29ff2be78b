#!/bin/sh
# Builds the program and the stand-ins into out/shutai, serves the weather stand-in and starts
# the program here under Mono. A card is put on the stand-in reader with
#   echo 0123456789ABCDEF > out/shutai/card
set -e
cd "$(dirname "$0")/.."
top=$PWD
dotnet build src -o out/shutai
dotnet build stubs/access -o out/shutai
gcc -shared -fPIC -o out/shutai/felicalib.dll stubs/felicalib/felicalib.c
gcc -shared -fPIC -o out/shutai/wininet.dll stubs/wininet/wininet.c
cp stubs/shutai.exe.config out/shutai/shutai.exe.config
# Mono names other processes after the runtime's file; a copy of the runtime named after the
# program lets frm_main.PrevInstance see a second copy as it does on Windows.
cp -f "$(readlink -f "$(command -v mono)")" out/shutai/shutai
port=${WEATHER_PORT:-8765}
sed -i "s|^url=.*|url=http://127.0.0.1:$port/|" out/shutai/shutai.ini
python3 -m http.server "$port" --bind 127.0.0.1 --directory stubs/weather >/dev/null 2>&1 &
weather=$!
trap 'kill $weather' EXIT
cd out/shutai
FONTCONFIG_FILE=$top/stubs/fonts.conf ALSA_CONFIG_PATH=$top/stubs/asound.conf FELICA_CARD_FILE=$top/out/shutai/card PATH="$top/stubs/bin:$PATH" MONO_IOMAP=all ./shutai shutai.exe
