#!/bin/sh
# Stand-in for the Windows batch interpreter: runs the .bat file $1 after turning its Windows
# syntax into sh (backslashes to slashes, %% to %, "copy nul FILE" to an empty FILE; exit stays).
sed -e 's/\r$//' -e 's|\\|/|g' -e 's/%%/%/g' -e 's/^copy nul /: > /' "$1" | sh
