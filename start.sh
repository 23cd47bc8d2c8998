#!/bin/bash
# Starts CCDNavigator under Mono. Like the installer, it first puts the shipped data into
# Documents\BelveLix\CCDNavigator2 ($HOME under Mono) where it is missing.
set -e
cd "$(dirname "$0")"
D="$HOME/BelveLix/CCDNavigator2"
mkdir -p "$D"/{Profiles,Cameras,Sites,Catalogs,Sessions,Targets,Updates}
for T in "AIC Thumbnails" "DSE Thumbnails"; do
  [ -d "$D/Catalogs/$T" ] || cp -r "src/Data/CCDNavigator2/Catalogs/$T" "$D/Catalogs/"
done
for F in src/Data/CCDNavigator2/*/*.xml; do
  R="${F#src/Data/CCDNavigator2/}"; [ -e "$D/$R" ] || cp "$F" "$D/$R"
done
dotnet build src/App.vbproj -nologo -v q -o build >/dev/null
export MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then exec mono build/CCDNavigator.exe; else exec xvfb-run -a mono build/CCDNavigator.exe; fi
