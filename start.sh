#!/usr/bin/env bash
# Builds ntaQA, puts the Master files into the data folder as an installer would
# (CommonApplicationData is /usr/share under Mono) and starts ntaQA.exe under Mono.
set -e
cd "$(dirname "$0")"
dotnet build src/ntaQA.vbproj
mkdir -p /usr/share/ntaQA/Master
cp src/Master/kensaku.xsl src/Master/stylexml.css /usr/share/ntaQA/Master/
cd src/bin/Debug/net48
MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit exec mono ntaQA.exe
