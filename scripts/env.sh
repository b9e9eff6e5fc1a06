# Sourced by the test and start scripts: Debian packages, a display, the database.
need=""
for p in mono-devel libmono-system-windows-forms4.0-cil xvfb xauth postgresql fonts-wine openbox; do
    dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
    apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $need
fi
if [ -z "$DISPLAY" ]; then
    export DISPLAY=:97
    pgrep -f "Xvfb $DISPLAY" >/dev/null || { Xvfb $DISPLAY -screen 0 1280x1024x24 >/dev/null 2>&1 & sleep 2; }
fi
export MONO_IOMAP=all
export FONTCONFIG_FILE="$PWD/scripts/fonts.conf"
[ -f scripts/dbsetup.sh ] && bash scripts/dbsetup.sh
true
