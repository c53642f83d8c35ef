#!/bin/sh
# Starts the tool under Mono from a copy of the runtime named SgkDsbtEn, so that Mono gives a running
# instance the name it gives the tool itself, and the double-start check in Sub Main sees it.
dir=$(dirname "$0")/src/bin/Release/net48
[ -x "$dir/SgkDsbtEn" ] || cp "$(readlink -f "$(command -v mono)")" "$dir/SgkDsbtEn"
exec "$dir/SgkDsbtEn" "$dir/SgkDsbtEn.exe"
