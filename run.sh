#!/bin/bash
# Installs what is missing, builds the program and the stand-ins from stubs/, then
#   bash run.sh test    runs the tests under Xvfb (in tests/bin)
#   bash run.sh start   starts the stand-ins and the program against them, in out/ (under Xvfb when
#                       there is no display); the API key that the key dialog asks for on the first
#                       start is FH_API_KEY (default: demo-key)
set -eo pipefail
cd "$(dirname "$0")"
export MONO_BROWSER_ENGINE=webkit BROWSER="$PWD/stubs/browser"
export ALSA_CONFIG_PATH="/usr/share/alsa/alsa.conf:$PWD/stubs/asound.conf"

packages="mono-devel libmono-system-windows-forms4.0-cil libmono-webbrowser4.0-cil xvfb xauth xdg-utils gcc"
if ! dpkg -s $packages >/dev/null 2>&1; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $packages >/dev/null
fi

build() { # the program with the stand-ins that load beside it into $1, the API stand-in into $1/api
    dotnet build src -c Release -o "$1" -nologo -v q
    dotnet build stubs/webkit -c Release -o "$1" -nologo -v q
    for lib in advapi32 wininet user32; do gcc -shared -fPIC -O2 -o "$1/lib$lib.so" stubs/winapi.c; done
    dotnet build stubs/api -c Release -o "$1/api" -nologo -v q
}

case "$1" in
test)
    build tests/bin
    dotnet build tests -c Release -o tests/bin -nologo -v q
    cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net452/* tests/bin/
    export FH_CREDENTIALS="$PWD/tests/bin/credentials" FH_BROWSER_LOG="$PWD/tests/bin/browser.log"
    cd tests/bin
    rm -f results.xml
    timeout 1200 xvfb-run -a -s "-screen 0 1280x1024x24" mono xunit.console.exe Freelancehunt.Tests.dll \
        -noshadow -noappdomain -parallel none -xml results.xml "${@:2}" 2>&1 | grep --line-buffered -v "^ALSA\|X locale" || true
    python3 - <<'PY'
import xml.etree.ElementTree as E
a = E.parse('results.xml').getroot().find('assembly')
print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors'))} failed, {a.get('skipped')} skipped")
raise SystemExit(int(a.get('failed')) + int(a.get('errors')) > 0 or int(a.get('passed')) == 0)
PY
    ;;
start)
    build out
    key=${FH_API_KEY:-demo-key}
    mono out/api/FreelancehuntApiStub.exe 8765 "$key" > out/api.log &
    trap "kill $!" EXIT
    sed -i 's|<value>https\?://[^<]*</value>|<value>http://127.0.0.1:8765/v2/</value>|' out/Freelancehunt.exe.config
    export FH_BROWSER_LOG="$PWD/out/browser.log"
    echo "API key: $key; requests: out/api.log; pages opened: out/browser.log"
    cd out
    if [ -n "$DISPLAY" ]; then mono Freelancehunt.exe; else xvfb-run -a -s "-screen 0 1280x1024x24" mono Freelancehunt.exe; fi
    ;;
*)
    echo "usage: bash run.sh test|start"; exit 2 ;;
esac
