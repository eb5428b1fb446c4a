#!/usr/bin/env bash
# Builds Updates Pack, points its programs list setting at the stand-in update server in stubs/,
# serves that on 127.0.0.1:8421 and runs the program; the server stops when the program exits.
set -e
cd "$(dirname "$0")"
dotnet build src
out=src/bin/Debug/net48
sed -i 's#<value>.*/UpdatesPack/master/programs</value>#<value>http://127.0.0.1:8421/UpdatesPack/master/programs</value>#' $out/UpdatesPack.exe.config
python3 -m http.server 8421 --bind 127.0.0.1 --directory stubs >/dev/null 2>&1 &
trap 'kill $!' EXIT
MONO_IOMAP=all mono $out/UpdatesPack.exe
