#!/bin/sh
# Sample program of the catalog's distribution: each start adds a line to starts.txt beside it.
echo "$(date '+%F %T') Склад $*" >> "$(dirname "$0")/starts.txt"
