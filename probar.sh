#!/usr/bin/env bash
# Builds the solution and runs every test under Mono, with the SQL stand-in and a display.
# Prints a closing line "N passed, N failed"; exits non-zero when the build or a test fails.
set -uo pipefail
cd "$(dirname "$0")"
export LANG=es_CL.UTF-8 MONO_IOMAP=all
# The Excel program's stand-in (stubs/Excel/Programa/EXCEL), which F29 starts with the workbook it wrote.
export PATH="$PWD/stubs/Excel/Programa:$PATH"

dotnet build Contabilidad.sln -nologo -v q -clp:ErrorsOnly || { echo "0 passed, 1 failed"; exit 1; }

# The database stand-in (PostgreSQL behind a TDS front) and a display for the forms.
if [ -x stubs/SqlServer/servidor.sh ] || [ -f stubs/SqlServer/servidor.sh ]; then
  bash stubs/SqlServer/servidor.sh start || { echo "0 passed, 1 failed"; exit 1; }
  trap 'bash stubs/SqlServer/servidor.sh stop >/dev/null 2>&1; bash stubs/Portal/portal.sh stop >/dev/null 2>&1' EXIT
fi
# The document portal stand-in that "Compra Venta Actualizar Url" consults.
bash stubs/Portal/portal.sh start >/dev/null || { echo "0 passed, 1 failed"; exit 1; }
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :97 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  XVFB_PID=$!
  export DISPLAY=:97
  trap 'kill $XVFB_PID 2>/dev/null; bash stubs/Portal/portal.sh stop >/dev/null 2>&1; [ -f stubs/SqlServer/servidor.sh ] && bash stubs/SqlServer/servidor.sh stop >/dev/null 2>&1' EXIT
fi

# A message box that the code under test opens would wait for a click forever: a window still open at the
# next look (8 s later) gets Return, and its name is written to .run/dialogos.log; the end of the run prints them
# (Mono draws a message box's text itself, so only its title can be read from outside).
mkdir -p .run
: > .run/dialogos.log
( vistos=""
  while sleep 8; do
    ahora=$(xdotool search --onlyvisible --maxdepth 1 --name '.*' 2>/dev/null | sort)
    for w in $ahora; do
      nombre=$(xdotool getwindowname "$w" 2>/dev/null)
      [ -n "$nombre" ] || continue
      case " $vistos " in *" $w "*) echo "$(date +%T) $nombre" >> .run/dialogos.log
                                    xdotool key --window "$w" Return 2>/dev/null ;; esac
    done
    vistos=$(echo $ahora)
  done ) &
CERRADOR=$!

PAQUETES=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
XUNIT="$PAQUETES/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
mkdir -p .run
pasaron=0; fallaron=0; estado=0
for dll in tests/CSharpTests/bin/Debug/CSharpTests.dll tests/VbTests/bin/Debug/VbTests.dll; do
  [ -f "$dll" ] || continue
  nombre=$(basename "$dll" .dll)
  rm -f ".run/$nombre.xml"
  ( cd "$(dirname "$dll")" && timeout 1500 mono "$XUNIT" "$(basename "$dll")" -noshadow -parallel none -xml "../../../../.run/$nombre.xml" ) || estado=1
  if [ -f ".run/$nombre.xml" ]; then
    read -r p f < <(python3 - ".run/$nombre.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
t = ET.parse(sys.argv[1]).getroot()
p = f = 0
for a in t.iter('assembly'):
    p += int(a.get('passed', 0)); f += int(a.get('failed', 0)) + int(a.get('errors', 0))
print(p, f)
PY
)
    pasaron=$((pasaron + p)); fallaron=$((fallaron + f))
  else
    fallaron=$((fallaron + 1))
  fi
done
kill $CERRADOR 2>/dev/null
echo "Dialogs closed by the run (time, title): $(wc -l < .run/dialogos.log)"
sed 's/^/  /' .run/dialogos.log
echo "$pasaron passed, $fallaron failed"
[ "$estado" -eq 0 ] && [ "$fallaron" -eq 0 ]
