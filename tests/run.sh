#!/bin/sh
# Runs the built DataCompact.exe under Mono on databases made in a temporary folder.
T=$(mktemp -d); p=0; f=0
dotnet build src -v q -o "$T" >/dev/null || exit 1
cd "$T" || exit 1
ok() { if eval "$2"; then p=$((p+1)); else f=$((f+1)); echo "FAIL: $1"; fi; }
mono DataCompact.exe
ok nothing '[ $? = 0 ] && [ ! -e db.mdb ]'
echo data > db.mdb; echo old > db1.mdb; mono DataCompact.exe
ok compact '[ "$(cat db.mdb)" = data ] && [ ! -e db1.mdb ]'
mv db.mdb db1.mdb; mono DataCompact.exe
ok recover '[ "$(cat db.mdb)" = data ] && [ ! -e db1.mdb ]'
# With no display, MsgBox throws.
mkdir db1.mdb; DISPLAY= mono DataCompact.exe 2>&1 | grep -q Interaction.MsgBox
ok failure '[ $? = 0 ] && [ "$(cat db.mdb)" = data ]'
echo "$p passed, $f failed"; [ $f = 0 ]
