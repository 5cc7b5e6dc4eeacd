#!/usr/bin/env bash
# Builds SylaVo and its stand-ins, then runs SylaVo under Mono on the current DISPLAY, with the
# sign-in stand-in (stubs/AuthServer) as its HTTP proxy and the Explorer stand-in first on PATH.
set -e
root=$(cd "$(dirname "$0")" && pwd)
port=${AUTH_PORT:-8088}
for project in src stubs/AuthServer stubs/explorer; do
    dotnet build "$root/$project" -nologo -v q
done
# Mono runs an exe that it finds on PATH only when it is marked executable.
chmod +x "$root/stubs/explorer/bin/Debug/net48/explorer.exe"

# The value that the Visual C++ runtime's installer writes (Mono keeps HKEY_LOCAL_MACHINE here).
key=/etc/mono/registry/LocalMachine/software/microsoft/visualstudio/14.0/vc/runtimes/x86
mkdir -p "$key"
printf '<values>\n<value name="Installed"\ntype="int">1</value>\n</values>\n' > "$key/values.xml"

mono "$root/stubs/AuthServer/bin/Debug/net48/AuthServer.exe" "$port" &
auth=$!
trap 'kill $auth' EXIT
# Mono hands an exe found on PATH to the runtime by its bare name, so the Explorer stand-in's folder
# is also the working folder.
cd "$root/stubs/explorer/bin/Debug/net48"
MONO_IOMAP=all http_proxy="http://127.0.0.1:$port" PATH="$PWD:$PATH" mono "$root/src/bin/Debug/net48/SylaVo.exe"
