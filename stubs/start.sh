#!/bin/bash
# Starts WS-Demo against its stand-ins: the clearing-service stand-in on localhost:8089 and the
# Notepad stand-in first on PATH. Build first: dotnet build WS-Demo.slnx
set -e
stubs=$(cd "$(dirname "$0")" && pwd)
app=$stubs/../WS_Demo/bin/Debug/net48
export PATH=$stubs:$PATH
mono "$stubs/bin/Debug/net48/MTSServiceStub.exe" &
service=$!
trap 'kill $service' EXIT
until (echo > /dev/tcp/localhost/8089) 2>/dev/null; do kill -0 $service; sleep 0.2; done
cp "$stubs/WS-Demo.INI" "$app/C:\\WS-Demo.INI"
cd "$app"
mono WSDemo.exe
