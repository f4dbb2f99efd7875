#!/usr/bin/env bash
# Builds both programs into the control panel's folder and starts one of them there:
#   ./run.sh panel     the control panel (form1), which starts the display program itself
#   ./run.sh display   the display program (GarraVex) on its own
#   ./run.sh test      the tests, under xvfb-run
# Under Mono it puts the stand-ins in place: libuser32.so from stubs/user32.c, a registry folder
# holding the Run key, and GarraVex.exe bundled by mkbundle into a native executable, so that its
# process is named GarraVex as on Windows.
set -e
top=$(cd "$(dirname "$0")" && pwd)
run=$top/001_WindowsApplication1/src/bin/Debug/net48
tests=$top/tests/bin/Debug/net48
if [ "$1" = test ]; then project=tests/Tests.vbproj; else project=001_WindowsApplication1/src/WindowsApplication1.vbproj; fi
dotnet build "$top/$project" -nologo -v q
cc -shared -fPIC -o "$run/libuser32.so" "$top/stubs/user32.c"
mkbundle --simple -o "$run/GarraVex.exe" "$top/002_GarraVex/src/bin/Debug/net48/GarraVex.exe" \
  --config /etc/mono/config --machine-config /etc/mono/4.5/machine.config -L /usr/lib/mono/4.5 >/dev/null
export MONO_IOMAP=all MONO_REGISTRY_PATH=$run/registry
mkdir -p "$MONO_REGISTRY_PATH/LocalMachine/software/microsoft/windows/currentversion/run"
cd "$run"
case "${1:-panel}" in
  panel) exec mono WindowsApplication1.exe ;;
  display) exec ./GarraVex.exe ;;
  test) cp libuser32.so "$tests/"
    exec xvfb-run -a mono "$tests/xunit.console.exe" "$tests/Tests.dll" -parallel none -noshadow ;;
esac
