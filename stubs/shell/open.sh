#!/bin/sh
# Stand-in for the Windows shell programs "explorer.exe " and "notepad.exe " that the program
# starts to show a folder or a text file: it records what it was asked to open, one line a call,
# in $MODLAUNCHER_OPENED (default ~/.modlauncher-opened.log).
echo "$(basename "$0" | tr -d ' ') $*" >> "${MODLAUNCHER_OPENED:-$HOME/.modlauncher-opened.log}"
