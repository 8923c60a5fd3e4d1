# Sourced by ./run and ./test: the environment the program needs on Linux under Mono, with the
# stand-ins of stubs/ (see README). Builds the native stand-ins and the shell stand-ins into
# stubs/out (not tracked).
STUBS="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
OUT="$STUBS/out"
mkdir -p "$OUT/bin"
gcc -shared -fPIC -O2 -o "$OUT/libUser32.dll.so" "$STUBS/native/user32.c" -lX11
gcc -shared -fPIC -O2 -o "$OUT/libwinmm.dll.so" "$STUBS/native/winmm.c"
# the program starts "explorer.exe " and "notepad.exe ", trailing space included
cp "$STUBS/shell/open.sh" "$OUT/bin/explorer.exe "
cp "$STUBS/shell/open.sh" "$OUT/bin/notepad.exe "
# no sound card: ALSA's null device lets SoundPlayer play and return
echo 'pcm.!default { type null }' > "$OUT/asound.conf"
export ALSA_CONFIG_PATH="$OUT/asound.conf"
export LD_LIBRARY_PATH="$OUT${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
export PATH="$OUT/bin:$PATH"
# the code joins paths with "\" and reads %APPDATA% for the game's mods folder
export MONO_IOMAP=all
export APPDATA="${APPDATA:-$HOME/AppData/Roaming}"
# getCodModFolder asks for "appdata", which Linux tells apart from APPDATA
export appdata="$APPDATA"
# cod.bat is rewritten and started by the program; Mono starts only a file with its run bit,
# and a rewritten file keeps it
mkdir -p "$HOME/CoDWaW_MM"
[ -e "$HOME/CoDWaW_MM/cod.bat" ] || : > "$HOME/CoDWaW_MM/cod.bat"
chmod +x "$HOME/CoDWaW_MM/cod.bat"
