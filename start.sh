#!/bin/sh
# Starts SAManualGoTo as its users run it, here under Mono: builds it, opens a virtual display
# when none is set, starts the planetarium (Stellarium, Remote Control on the port of the
# settings, Italian labels as the program reads them) unless it answers already, the SIMBAD
# stand-in as HTTP proxy, stubs/ first on PATH, and runs the program in run/, which holds C:/temp.
set -e
root=$(cd "$(dirname "$0")" && pwd)
cd "$root"
dotnet build -v q -nologo src/SAManualGoTo.vbproj -o build/app > build.log
dotnet build -v q -nologo stubs/simbad/SimbadStandIn.vbproj -o build/simbad >> build.log

if [ -z "$DISPLAY" ]; then
  export DISPLAY=:99
  [ -e /tmp/.X11-unix/X99 ] || { Xvfb :99 -screen 0 1600x1000x24 > /dev/null 2>&1 & sleep 2; }
fi

config=$(find "$HOME/.local/share" "$HOME/.config" -name user.config -path '*SAManualGoTo*' 2> /dev/null | head -n 1)
port=$( [ -z "$config" ] || grep -A1 'name="StellariumPort"' "$config" | sed -n 's:.*<value>\(.*\)</value>.*:\1:p')
port=${port:-8090}
if ! curl -s -o /dev/null "http://localhost:$port/api/main/status"; then
  mkdir -p build/stellarium
  if [ ! -f build/stellarium/config.ini ]; then
    sed -e 's/^\(sky_locale *=\).*/\1 it/' -e 's/^\(app_locale *=\).*/\1 it/' \
        -e 's/^\[plugins_load_at_startup\]/&\nRemoteControl = true/' \
        /usr/share/stellarium/data/default_cfg.ini > build/stellarium/config.ini
    printf '\n[RemoteControl]\nautostart = true\nport = %s\n' "$port" >> build/stellarium/config.ini
  fi
  stellarium --user-dir "$root/build/stellarium" > build/stellarium.log 2>&1 &
  echo "Waiting for Stellarium on port $port (the first start can take minutes)..."
  until curl -s -o /dev/null "http://localhost:$port/api/main/status"; do sleep 2; done
fi

mono build/simbad/SimbadStandIn.exe 8099 > build/simbad.log 2>&1 &
export http_proxy=http://127.0.0.1:8099
export PATH="$root/stubs:$PATH" MONO_IOMAP=all
mkdir -p run/C:/temp
[ -e run/c: ] || ln -s C: run/c:
cd run
exec mono ../build/app/SAManualGoTo.exe
