#!/usr/bin/env bash
# Starts one program from its output folder: ./run.sh 001 | 002 | 003 | 004
# The unit stand-in is started in the background first, on 127.0.0.1:2100, when nothing listens
# there yet (./run.sh unit [--remote-off] starts it alone, in the foreground).
set -u
cd "$(dirname "$0")"
unit=stubs/unit/bin/Debug/net48/Unit.exe
case "${1:-}" in
    unit) shift; exec mono "$unit" "$@" ;;
    001) dir=001_CsharpRemoteDllTestApp/src/bin/Debug/net48; exe=CsharpRemoteDllTestApp.exe ;;
    002) dir=002_TorroTix/src/bin/Debug/net48; exe=TorroTix.exe ;;
    003) dir=003_VelviRia/src/bin/Debug/net48; exe=VelviRia.exe ;;
    004) dir=004_VbRemoteDllTestApp/src/bin/Debug/net48; exe=VbRemoteDllTestApp.exe ;;
    *) echo "usage: $0 001|002|003|004|unit" >&2; exit 2 ;;
esac
[ -f "$dir/$exe" ] && [ -f "$unit" ] || dotnet build Instruments.slnx -nologo -v q -clp:ErrorsOnly || exit 1
listening() { (exec 3<>/dev/tcp/127.0.0.1/2100) 2>/dev/null; }
if ! listening; then
    mono "$unit" &
    for i in $(seq 50); do listening && break; sleep 0.2; done
fi
cd "$dir" && exec mono "$exe"
