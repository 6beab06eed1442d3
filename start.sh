#!/usr/bin/env bash
# Builds the switchboard and starts it under Mono, with the Lync client stand-in (stubs/) on its
# sample people. LYNC_STANDIN_DIR may name another stand-in folder; the sample is copied there
# when it has no contacts.txt yet.
set -e
here="$(cd "$(dirname "$0")" && pwd)"
dotnet build "$here/OperatorExpressLync.slnx" -nologo -v quiet
# The installer creates HKCU\SOFTWARE\Soldaria\TeamView; under Mono the per-user registry is a folder.
mkdir -p "$HOME/.mono/registry/CurrentUser/software/soldaria/teamview"
export LYNC_STANDIN_DIR="${LYNC_STANDIN_DIR:-$HOME/.lync-standin}"
mkdir -p "$LYNC_STANDIN_DIR"
[ -f "$LYNC_STANDIN_DIR/contacts.txt" ] || cp "$here/stubs/Microsoft.Lync.Model/sample/contacts.txt" "$LYNC_STANDIN_DIR/"
# The code builds paths with backslashes, and looks for *.lic, Languages\ and Phonetics\ in its
# working folder: the program's own output folder.
export MONO_IOMAP=all
cd "$here/src/OperatorExpressLync/bin/Debug/net48"
exec mono OperatorExpressLync.exe "$@"
