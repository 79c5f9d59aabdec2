#!/bin/sh
# Stand-in for the Windows batch interpreter: runs the .bat file $1 after turning its Windows
# syntax into sh (backslashes to slashes, %% to %, "copy nul FILE" to an empty FILE; exit stays).
# Mono raises a FileSystemWatcher's events from a pool of threads, so they may come out of order:
# the pause before the empty file lets the last thumbnail's event come first, as on Windows.
# exec makes the process that Process.Kill stops the one that runs the lines.
exec sh -c "$(sed -e 's/\r$//' -e 's|\\|/|g' -e 's/%%/%/g' -e 's/^copy nul /sleep 1; : > /' "$1")"
