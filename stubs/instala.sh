#!/bin/sh
# Puts the stand-ins of the outside hosts in place; running it again changes nothing.
# - GestHotel's install (stubs/GESTHOTEL) where ExisteGH looks: ProgramFiles is "" under Mono on
#   Linux, so "\BTV\GESTHOTEL\" is /BTV/GESTHOTEL with MONO_IOMAP=all (case as written).
# - stubs/bin, for PATH: explorer.exe, xdg-open and the vendor's web address, all abre.sh.
set -e
s=$(cd "$(dirname "$0")" && pwd)
su=""; [ -w / ] || su=sudo
$su mkdir -p /BTV/GESTHOTEL && $su cp "$s/GESTHOTEL/cfg.txt" /BTV/GESTHOTEL/
mkdir -p "$s/bin/http:"
ln -sf ../abre.sh "$s/bin/explorer.exe"
ln -sf ../abre.sh "$s/bin/xdg-open"
ln -sf ../../abre.sh "$s/bin/http:/www.vendor.example"
