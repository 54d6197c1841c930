#!/bin/bash
# Installs what is missing, builds the program and the stand-ins from stubs/ into out/, then
#   bash run.sh test    runs the tests under Xvfb
#   bash run.sh start   starts the stand-ins and the program against them (under Xvfb when there is
#                       no display); the API key that the key dialog asks for on first start is in
#                       FH_API_KEY (default: demo-key)
set -e
cd "$(dirname "$0")"
export MONO_BROWSER_ENGINE=webkit MONO_IOMAP=all

packages="mono-devel libmono-system-windows-forms4.0-cil libmono-webbrowser4.0-cil xvfb xauth xdg-utils gcc"
if ! dpkg -s $packages >/dev/null 2>&1; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $packages >/dev/null
fi

build() { # build FOLDER: the program and the stand-ins that load beside it
    dotnet build src -c Release -o "$1" -nologo -v q
    dotnet build stubs/webkit -c Release -o "$1" -nologo -v q
    for lib in advapi32 wininet user32; do gcc -shared -fPIC -O2 -o "$1/lib$lib.so" stubs/winapi.c; done
    dotnet build stubs/api -c Release -o out/api -nologo -v q
}

case "$1" in
test)
    build tests/bin
    dotnet build tests -c Release -o tests/bin -nologo -v q
    runner=$(find ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net452 -name xunit.console.exe)
    xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" tests/bin/Freelancehunt.Tests.dll -noshadow -parallel none
    ;;
start)
    build out
    key=${FH_API_KEY:-demo-key}
    mono out/api/FreelancehuntApiStub.exe 8765 "$key" > out/api.log &
    trap "kill $!" EXIT
    sed -i 's|<value>https\?://[^<]*</value>|<value>http://127.0.0.1:8765/v2/</value>|' out/Freelancehunt.exe.config
    export BROWSER="$PWD/stubs/browser" FH_BROWSER_LOG="$PWD/out/browser.log"
    echo "API key: $key; requests: out/api.log; pages opened: out/browser.log"
    if [ -n "$DISPLAY" ]; then mono out/Freelancehunt.exe; else xvfb-run -a -s "-screen 0 1280x1024x24" mono out/Freelancehunt.exe; fi
    ;;
*)
    echo "usage: bash run.sh test|start"; exit 2 ;;
esac
