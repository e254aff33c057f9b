#!/bin/sh
# Starts the Outlook host example (stand-in for Outlook) with the add-in and the shipped data.
# It makes the host's working folder (default run/host): the versioned placeholder of
# c:\windows\system32\kernel32.dll that OutAddin.OSVersion reads (the host exe, FileVersion
# 6.1.7601.0), under the relative path and under the literal Windows name, and a link "file:" to /
# so that the add-in's "file:/..." folder paths resolve. It installs the shipped data folder afresh
# into $XDG_CONFIG_HOME/Collaboration Addin ($XDG_CONFIG_HOME is run/host/config), and links each of
# its files under the literal name "config\Collaboration Addin\...": Bitmap and Image.FromFile open
# files natively, where MONO_IOMAP does not turn the code's "\" into "/". Starts Xvfb :99 when no
# DISPLAY is set, and runs bin/OutlookHost.exe with the given switches (--version 11.0, --no-word).
# HOST_DATA names another folder holding a "Collaboration Addin" to install instead (e.g. the one
# the customization program edited). Commands come from standard input; type help. With --prepare it only makes the folder (tests).
set -e
ROOT=$(cd "$(dirname "$0")/../.." && pwd)
WORK=${HOST_WORK:-$ROOT/run/host}
export XDG_CONFIG_HOME=$WORK/config
export MONO_IOMAP=all
[ -f "$ROOT/bin/OutlookHost.exe" ] || dotnet build "$ROOT/stubs/OutlookHost/OutlookHost.vbproj" >&2
mkdir -p "$WORK/c:/windows/system32" "$XDG_CONFIG_HOME"
cp "$ROOT/bin/OutlookHost.exe" "$WORK/c:/windows/system32/kernel32.dll"
cp "$ROOT/bin/OutlookHost.exe" "$WORK/c:\\windows\\system32\\kernel32.dll"
[ -L "$WORK/file:" ] || ln -s / "$WORK/file:"
rm -rf "$XDG_CONFIG_HOME/Collaboration Addin"
cp -r "${HOST_DATA:-$ROOT/002_CysaNexCollaborationAddin}/Collaboration Addin" "$XDG_CONFIG_HOME/"
find "$WORK" -maxdepth 1 -name 'config\\*' -exec rm -f {} +
(cd "$XDG_CONFIG_HOME" && find "Collaboration Addin" -type f) | while read -r F; do
    ln -s "$XDG_CONFIG_HOME/$F" "$WORK/config\\$(echo "$F" | tr / '\\')"
done
[ "$1" != "--prepare" ] || exit 0
XVFB=
if [ -z "$DISPLAY" ]; then
    export DISPLAY=:99
    if [ ! -e /tmp/.X11-unix/X99 ]; then
        Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
        XVFB=$!
        sleep 1
    fi
fi
cd "$WORK"
RC=0
mono "$ROOT/bin/OutlookHost.exe" "$@" || RC=$?
[ -z "$XVFB" ] || kill "$XVFB"
exit $RC
