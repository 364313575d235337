#!/usr/bin/env bash
# The start: builds GARBEMEX with the ERP menu's part (example/), makes the database garbemex from
# db/ when it is missing, and opens the Sales Quotation form on the current display. A first
# argument, if given, is the quotation to open.
set -eu
cd "$(dirname "$0")"
bash db/setup.sh garbemex
dotnet build example/GARBEMEX.Start.vbproj -v q -nologo >/dev/null
MONO_IOMAP=all exec mono example/bin/Debug/net48/GARBEMEX.Start.exe "$@"
