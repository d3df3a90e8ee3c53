#!/usr/bin/env bash
# ./run.sh test  installs what is missing, builds, and runs all tests.
# ./run.sh start builds what is missing, lays the stand-ins and starts the toolbar.
set -e
cd "$(dirname "$0")"
out=$PWD/build

if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null || ! command -v localedef >/dev/null; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb locales fonts-nanum
fi
locale -a | grep -qi '^ko_KR.euckr$' || localedef -i ko_KR -f EUC-KR ko_KR.EUC-KR

# The native stand-ins: the device, window and shell libraries, the launcher, and the host programs.
mkdir -p "$out/bin" /POOQ /windows/system32
for lib in AudioDevice user32 shell; do gcc -shared -fPIC -o "$out/lib$lib.so" "stubs/$lib.c"; done
gcc -o /POOQ/POOQLauncher.exe stubs/POOQLauncher.c
for program in /windows/system32/control.exe /windows/system32/sndvol.exe "$out/bin/xdg-open" "$out/bin/chrome.exe"; do
    install -m 755 stubs/host-program "$program"
done
dotnet build stubs/TvService -v q -nologo
if [ "$1" = test ]; then dotnet build tests -v q -nologo; else dotnet build src -v q -nologo; fi

export TVSERVICE_PORT=${TVSERVICE_PORT:-8302}
mono stubs/TvService/bin/Debug/net48/TvService.exe &
trap 'kill $(jobs -p) 2>/dev/null' EXIT
until (: > "/dev/tcp/127.0.0.1/$TVSERVICE_PORT") 2>/dev/null; do sleep 0.2; done
if [ -z "$DISPLAY" ]; then
    Xvfb :99 -screen 0 1920x1080x24 & export DISPLAY=:99
    sleep 1
fi
# The toolbar is made for Korean Windows, where Encoding.Default is code page 949.
export LANG=ko_KR.EUC-KR LD_LIBRARY_PATH=$out PATH=$out/bin:$PATH MONO_REGISTRY_PATH=$out/registry
export HOST_LOG=$out/hosts.log http_proxy=http://127.0.0.1:$TVSERVICE_PORT

if [ "$1" = test ]; then
    DOTNET_CLI_UI_LANGUAGE=en LD_PRELOAD=$out/libshell.so dotnet test tests --no-build "${@:2}"
else
    chrome="$MONO_REGISTRY_PATH/LocalMachine/software/microsoft/windows/currentversion/app paths/chrome.exe"
    rm -rf "$chrome"
    if [ "${CHROME-yes}" ]; then
        mkdir -p "$chrome"
        echo "<values><value name=\"\" type=\"string\">$out/bin/chrome.exe</value></values>" > "$chrome/values.xml"
    fi
    LD_PRELOAD=$out/libshell.so mono src/bin/Debug/net48/PooQOnly.exe
fi
