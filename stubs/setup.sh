# Sourced by ./run and ./test: the environment the program needs on Linux under Mono, with the
# stand-ins of stubs/ (see README). Builds the native stand-ins and the shell stand-ins into
# stubs/out (not tracked).
STUBS="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
OUT="$STUBS/out"
mkdir -p "$OUT/bin"
gcc -shared -fPIC -O2 -o "$OUT/libUser32.dll.so" "$STUBS/native/user32.c" -lX11 -lpthread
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
# the maker's web site and chat server (stubs/site) on this machine: the names point here, with a
# certificate from a CA of our own that Mono trusts; the site answers from $SITE_ROOT
SITE_NAMES="www.modlauncher.example www.caltevio.example www.mapimages.example chathost.example"
grep -q " www.modlauncher.example" /etc/hosts || echo "127.0.0.1 $SITE_NAMES" >> /etc/hosts
if [ ! -f "$OUT/site.pfx" ]; then
    (cd "$OUT" &&
     openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=Mod Launcher stand-in CA" -keyout ca.key -out ca.crt &&
     openssl req -newkey rsa:2048 -nodes -subj "/CN=www.modlauncher.example" -keyout site.key -out site.csr &&
     echo "subjectAltName=$(printf 'DNS:%s,' $SITE_NAMES | sed 's/,$//')" > san.ext &&
     openssl x509 -req -in site.csr -CA ca.crt -CAkey ca.key -CAcreateserial -days 3650 -extfile san.ext -out site.crt &&
     openssl pkcs12 -export -passout pass: -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1 \
         -inkey site.key -in site.crt -out site.pfx) > /dev/null 2>&1
fi
cert-sync --quiet --user "$OUT/ca.crt" > /dev/null
dotnet build "$STUBS/site" -nologo -v q -clp:ErrorsOnly > /dev/null
[ -f "$OUT/site.pid" ] && kill "$(cat "$OUT/site.pid")" 2> /dev/null && sleep 0.5
SITE_ROOT="${SITE_ROOT:-$STUBS/site/www}"
mono "$STUBS/site/bin/Debug/net48/SiteServer.exe" "$SITE_ROOT" "$OUT/site.pfx" > "$OUT/site.log" 2>&1 &
echo $! > "$OUT/site.pid"
# an FTP server for the mod download: host ftp://127.0.0.1:2121/, user and password of $FTP_USER
# and $FTP_PASSWORD (the program logs in with "FTP_PASSWORD_PREFIX" and the typed password)
[ -f "$OUT/ftp.pid" ] && kill "$(cat "$OUT/ftp.pid")" 2> /dev/null && sleep 0.5
FTP_ROOT="${FTP_ROOT:-$STUBS/site/ftp}" FTP_USER="${FTP_USER:-mapper}" FTP_PASSWORD="${FTP_PASSWORD:-maps}"
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -d "$FTP_ROOT" -u "$FTP_USER" -P "FTP_PASSWORD_PREFIX$FTP_PASSWORD" > "$OUT/ftp.log" 2>&1 &
echo $! > "$OUT/ftp.pid"
sleep 1
# the servers end with the script that sourced this file
trap 'kill $(cat "$OUT/site.pid" "$OUT/ftp.pid") 2> /dev/null' EXIT
