#!/usr/bin/env bash
# Starts the program against the update server stand-in.
# Usage: bash stubs/start.sh [VERSION] [URL]   (VERSION defaults to the program's own, so the main window opens)
set -e
cd "$(dirname "$0")/.."
VERSION=${1:-$(sed -n 's/.*Version As String = "\(.*\)".*/\1/p' src/Program.vb)}
URL=${2:-http://127.0.0.1/setup.exe}
PORT=${PORT:-8931}
dotnet build src -v q -nologo
dotnet build stubs/UpdateServer -v q -nologo
EXE=$(echo src/bin/Debug/net48/*.exe)
sed -i "s|key=\"UpdateUrl\" value=\"[^\"]*\"|key=\"UpdateUrl\" value=\"http://127.0.0.1:$PORT/latestversion.txt\"|" "$EXE.config"
mono stubs/UpdateServer/bin/Debug/net48/UpdateServer.exe "$VERSION::$URL" "$PORT" &
SERVER=$!
trap 'kill $SERVER 2>/dev/null' EXIT
sleep 1
MONO_IOMAP=all mono "$EXE"
