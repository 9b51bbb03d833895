#!/usr/bin/env bash
# Starts the program as the sign-in program would: PostgreSQL and the SQL Server stand-in (loading Database/,
# whose Setup.sql holds the try company, user and session SESION-PRUEBA), CONFIG.INI beside the exe pointing
# at the stand-in, a display (Xvfb when there is none), then Contabilidad.exe with the session id.
#   bash iniciar.sh            # FrmMenuPrincipal
#   bash iniciar.sh /mdi       # MDIContabilidad, the older main window
set -euo pipefail
cd "$(dirname "$0")"
export LANG=es_CL.UTF-8 MONO_IOMAP=all
# The Excel program's stand-in (stubs/Excel/Programa/EXCEL), which F29 starts with the workbook it wrote.
export PATH="$PWD/stubs/Excel/Programa:$PATH"
PUERTO="${SQLSERVER_PORT:-14330}"
EXE=Contabilidad/bin/Debug

dotnet build Contabilidad.sln -nologo -v q -clp:ErrorsOnly
bash stubs/SqlServer/servidor.sh start
bash stubs/Portal/portal.sh start

# The password is kept as the program reads it (Clase_EncDec.DecryptText): "peldarex" encrypted with the
# program's own TripleDES. The file's other sections stay: [DEFAULT] and [ACTIVO FIJO], which Opciones › Grabar
# writes, and any put in by hand ([ADD_ON_1]…, which no screen writes).
OTRAS=$(awk '/^\[/{s=($0!="[CONEXION]" && $0!="[RINDEONLINE]" && $0!="[PORTAL]")} s' "$EXE/CONFIG.INI" 2>/dev/null || true)
cat > "$EXE/CONFIG.INI" <<INI
[CONEXION]
SERVIDOR=127.0.0.1
USER=sa
PASS=m4/2g3Ql4Lu156Dm/FjsHQ==
PUERTO=$PUERTO
[RINDEONLINE]
SERVIDOR=127.0.0.1
USER=sa
PASS=m4/2g3Ql4Lu156Dm/FjsHQ==
PUERTO=$PUERTO
BASE=RINDEONLINE
[PORTAL]
URL=http://127.0.0.1:${PORTAL_PORT:-18330}/
USER=contabilidad
PASS=m4/2g3Ql4Lu156Dm/FjsHQ==
$OTRAS
INI

if [ -z "${DISPLAY:-}" ]; then
  Xvfb :91 -screen 0 1366x900x24 >/dev/null 2>&1 &
  export DISPLAY=:91
  sleep 1
fi
cd "$EXE"
exec mono Contabilidad.exe SESION-PRUEBA "$@"
