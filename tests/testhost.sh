#!/usr/bin/env bash
# Put on PATH as "mono" by ./test. VSTest starts the .NET Framework test host with mono, and the
# program takes its own folder (Application.StartupPath) from the host's path: the host is started
# from a folder that also holds the program's files, as the program's own folder does.
if [[ "$1" == */TestHostNetFramework/testhost*.exe ]]; then
    host="$MODLAUNCHER_TESTHOST"
    mkdir -p "$host"
    ln -sf "$(dirname "$1")"/* "$host/"
    cp -r "$MODLAUNCHER_APPDIR/database" "$host/"
    set -- "$host/$(basename "$1")" "${@:2}"
fi
exec /usr/bin/mono "$@"
