#!/usr/bin/env bash
# Stand-in installer for 対訳君, CheckAlign and the bar (run after `dotnet build` at the root).
# Lays out a stand-in 対訳君 install folder and a CheckAlign install folder under the folder given
# (with the stand-in programs Taiyaku.exe and CheckAlign.exe built from stubs/),
# with the data files in Shift-JIS as on Japanese Windows, copies sample dictionaries and user
# glossaries of each kind that the utility finds (stubs/samples) to FOLDER/Samples, makes the stand-in user's
# "My Documents" folder beside them, and writes the registry values their installers would write;
# the bar's own folder is the build output.
# Usage: bash stubs/setup.sh FOLDER
set -eu
here=$(cd "$(dirname "$0")" && pwd)
root=$(dirname "$here")
dest=$(realpath -m "$1")
tay="$dest/Taiyaku"; ca="$dest/CheckAlign"; bar="$root/src/bin/Debug"
rm -rf "$tay" "$ca" "$dest/Samples"
mkdir -p "$dest/User/My Documents"
cp -r "$here/install/Taiyaku" "$tay"
mkdir -p "$ca"
cp -r "$here/samples" "$dest/Samples"
cp "$here/Taiyaku/bin/Debug/net48/Taiyaku.exe" "$tay/"
cp "$here/CheckAlign/bin/Debug/net48/CheckAlign.exe" "$ca/"
for f in "$tay/初期設定/dicpath" "$tay/初期設定/taipath" "$tay/初期設定/jwin/window0" "$tay/IMAGE/dicpathAlter" "$tay/IMAGE/MultiDicExplain.txt"; do
  sed "s|{TAY}|$tay|g" "$f" | iconv -f UTF-8 -t SHIFT_JIS > "$f.sjis" && mv "$f.sjis" "$f"
done
mono "$here/StubSetup/bin/Debug/net48/StubSetup.exe" "$tay" "$ca" "$bar"
echo "stand-in install: $tay $ca (bar: $bar)"
