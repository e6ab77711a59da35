#!/usr/bin/env bash
# Writes a Win32 .res file holding one resource of type 0xEBB, name 101: the bytes of the text file $1.
set -e
size=$(wc -c < "$1")
le32() { printf "\\$(printf %03o $(($1 & 255)))\\$(printf %03o $(($1 >> 8 & 255)))\\$(printf %03o $(($1 >> 16 & 255)))\\$(printf %03o $(($1 >> 24 & 255)))"; }
{
  printf '\0\0\0\0\040\0\0\0\377\377\0\0\377\377\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0'
  le32 "$size"
  printf '\040\0\0\0\377\377\273\016\377\377\145\0\0\0\0\0\060\020\0\0\0\0\0\0\0\0\0\0'
  cat "$1"
  head -c $(( (4 - size % 4) % 4 )) /dev/zero
} > "$2"
