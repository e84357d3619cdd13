#!/bin/sh
# Example: serves Default.aspx, which hosts CyvoFen.LicenseWebGUI, with Mono's xsp4 on 127.0.0.1:8086.
# Builds part 007 into a scratch site folder first. Usage: 007_CyvoFen/examples/LicenseWeb/run.sh [port]
# Debian's xsp4 (4.2) stops at start under Mono 6.8 (TypeLoadException: Mono.Security's old TLS types are gone).
set -e
here=$(cd "$(dirname "$0")" && pwd)
site=${TMPDIR:-/tmp}/LicenseWeb
mkdir -p "$site/bin"
dotnet build "$here/../../src/CyvoFen.vbproj" -o "$site/bin" -v q -nologo
cp "$here/Default.aspx" "$here/LicenseWebGUI.ascx" "$site/"
cd "$site" && exec xsp4 --address 127.0.0.1 --port "${1:-8086}" --root "$site" --nonstop
