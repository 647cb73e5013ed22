#!/usr/bin/env bash
# Starts the reader stand-in in the background, then the supervisor under Mono (type 127.0.0.1 as the IP).
# Web pages of the stand-in: port 80 (root only) or set READER_WEB_PORT and type 127.0.0.1:PORT for the web jobs.
cd "$(dirname "$0")"
dotnet build 002_supervisor/src/supervisor.vbproj -nologo -v q && dotnet build stubs/reader/reader.vbproj -nologo -v q || exit 1
mono stubs/reader/bin/Debug/net48/reader.exe --port 10000 --web-port "${READER_WEB_PORT:-80}" &
reader=$!
trap 'kill $reader' EXIT
MONO_IOMAP=all mono 002_supervisor/src/bin/Debug/net48/supervisor.exe
