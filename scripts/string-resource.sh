#!/usr/bin/env bash
# Makes the Win32 resource file ($2) that App.dll embeds from the page's string resource text ($1):
# the empty entry every .res file starts with, then one entry of type 0xEBB, name 101, holding the
# text's bytes (ASP.NET's precompiled pages read their literal markup from it).
set -eu
size=$(stat -c %s "$1")
byte() { printf "\\x$(printf %02x "$1")"; }
{
    printf '\x00\x00\x00\x00\x20\x00\x00\x00\xff\xff\x00\x00\xff\xff\x00\x00'
    head -c 16 /dev/zero
    for shift in 0 8 16 24; do byte $(( size >> shift & 255 )); done
    printf '\x20\x00\x00\x00\xff\xff\xbb\x0e\xff\xff\x65\x00\x00\x00\x00\x00\x30\x00\x00\x00'
    head -c 8 /dev/zero
    cat "$1"
    head -c $(( (4 - size % 4) % 4 )) /dev/zero
} > "$2"
