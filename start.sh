#!/usr/bin/env bash
# Starts the program here: builds it if needed, serves the site stand-in (stubs/website) on
# 127.0.0.1, points the WEB_Site_URL setting beside the exe at it, and runs the exe under Mono
# on the display, or under xvfb-run where there is none.
set -e
cd "$(dirname "$0")"
out=src/bin/Release/net48
[ -f $out/ShuffleMusicPlayer.exe ] || dotnet build src -c Release
port=${PORT:-8642}
python3 -m http.server "$port" --bind 127.0.0.1 -d stubs/website >/dev/null 2>&1 &
trap 'kill $!' EXIT
sed -i "s#\"WEB_Site_URL\" value=\"[^\"]*\"#\"WEB_Site_URL\" value=\"http://127.0.0.1:$port/\"#" $out/ShuffleMusicPlayer.exe.config
# Mono maps the forms' "Microsoft Sans Serif" to a font too tall for their 13 px labels: use
# Liberation Sans (fonts-liberation) instead.
export FONTCONFIG_FILE=$(mktemp)
cat > "$FONTCONFIG_FILE" <<'XML'
<?xml version="1.0"?><!DOCTYPE fontconfig SYSTEM "fonts.dtd">
<fontconfig><include ignore_missing="yes">/etc/fonts/fonts.conf</include>
<alias binding="same"><family>Microsoft Sans Serif</family><prefer><family>Liberation Sans</family></prefer></alias></fontconfig>
XML
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then mono $out/ShuffleMusicPlayer.exe; else xvfb-run -a mono $out/ShuffleMusicPlayer.exe; fi
