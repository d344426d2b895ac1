#!/usr/bin/env bash
# Órdenes del repositorio: bash run.sh test | admin | app | example
set -euo pipefail
cd "$(dirname "$0")"
RAIZ=$PWD
TMP=${TMPDIR:-/tmp}/peldaria-run
mkdir -p "$TMP"
export DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1
SQL_PUERTO=${SQL_PUERTO:-1433}
SMTP_PUERTO=${SMTP_PUERTO:-2525}
SMTP_WEB_PUERTO=${SMTP_WEB_PUERTO:-5080}
API_URL=${API_URL:-http://127.0.0.1:5090}
export SQL_PUERTO SMTP_PUERTO SMTP_WEB_PUERTO API_URL
# Clave e IV de PELDARA.Seguridad.Encriptacion (la API, la app, el ejemplo y las pruebas usan los mismos)
export PELDARA_CLAVE_AES=${PELDARA_CLAVE_AES:-REPLACE_WITH_32_CHAR_SECRET_KEY!} PELDARA_IV_AES=${PELDARA_IV_AES:-REPLACE_16CH_IV!}
PIDS=()

parar() { for p in "${PIDS[@]:-}"; do [ -n "$p" ] && kill "$p" 2>/dev/null || true; done; PIDS=(); }
trap parar EXIT

esperar_puerto() { # $1 puerto, $2 nombre
  for _ in $(seq 1 120); do (echo > /dev/tcp/127.0.0.1/"$1") 2>/dev/null && return 0; sleep 0.5; done
  echo "$2 no abrió el puerto $1" >&2; return 1
}

# Stand-in de SQL Server (stubs/SqlServer) con los scripts T-SQL del producto; base nueva en cada arranque.
iniciar_sql() {
  dotnet build stubs/SqlServer/SqlServer.csproj -c Release -v q -nologo >/dev/null
  rm -f "$TMP/sql.db"
  dotnet stubs/SqlServer/bin/Release/net10.0/SqlServer.dll --port "$SQL_PUERTO" --db "$TMP/sql.db" \
    001_Administracion/src/Peaje_PELDARIA.sql 002_PELDARA/src/DataBase/Log.sql 002_PELDARA/ejemplo/Ejemplo.sql \
    > "$TMP/sql.log" 2>&1 &
  PIDS+=($!); esperar_puerto "$SQL_PUERTO" "SQL Server stand-in"
}

# Servidor SMTP: la herramienta dotnet Rnwood.Smtp4dev, en .tools/, con STARTTLS (Mail.EnviarTexto lo exige).
# Su certificado para 127.0.0.1 se hace en cada arranque; los procesos de run.sh lo aceptan por SSL_CERT_FILE.
iniciar_smtp() {
  [ -x .tools/smtp4dev ] || dotnet tool install Rnwood.Smtp4dev --version 3.15.0 --tool-path .tools >/dev/null
  openssl req -x509 -newkey rsa:2048 -nodes -days 2 -subj /CN=127.0.0.1 -addext subjectAltName=IP:127.0.0.1 \
    -keyout "$TMP/smtp.key" -out "$TMP/smtp.crt" 2>/dev/null
  export SSL_CERT_FILE="$TMP/smtp.crt"
  .tools/smtp4dev --smtpport="$SMTP_PUERTO" --urls="http://127.0.0.1:$SMTP_WEB_PUERTO" --tlsmode=StartTls \
    --tlscertificate="$TMP/smtp.crt" --tlscertificateprivatekey="$TMP/smtp.key" \
    --db="" --hostname=127.0.0.1 --bindaddress=127.0.0.1 --imapport= --pop3port= --nousersettings > "$TMP/smtp.log" 2>&1 &
  PIDS+=($!); esperar_puerto "$SMTP_PUERTO" "smtp4dev"; esperar_puerto "$SMTP_WEB_PUERTO" "smtp4dev (web)"
}

# Stand-in de la API de la app (stubs/Api)
iniciar_api() {
  dotnet build stubs/Api/Api.csproj -c Release -v q -nologo >/dev/null
  dotnet stubs/Api/bin/Release/net10.0/Api.dll --urls "$API_URL" > "$TMP/api.log" 2>&1 &
  PIDS+=($!); esperar_puerto "${API_URL##*:}" "API stand-in"
}

compilar_vb() {
  dotnet build 001_Administracion/src/App.vbproj -v q -nologo
}

probar() {
  dotnet build tests/Csharp/Tests.csproj -v q -nologo
  iniciar_sql; iniciar_smtp; iniciar_api
  local rc=0
  dotnet test tests/Csharp/Tests.csproj --no-build -v q --logger "console;verbosity=normal" 2>&1 | tee "$TMP/cs.log" || rc=1
  parar
  dotnet build tests/Vb/PruebasVb.vbproj -v q -nologo
  iniciar_sql
  ( cd tests/Vb/bin/Debug && MONO_IOMAP=all xvfb-run -a mono "$RAIZ/.tools/xunit.runner.console/tools/net472/xunit.console.exe" PruebasVb.dll ) 2>&1 | tee "$TMP/vb.log" || rc=1
  parar
  # Resumen de las dos corridas (C# con dotnet test, VB con la consola de xunit bajo Mono)
  local cs vb
  cs=$(printf '%s,%s' "$(grep -oE '^ +Failed: [0-9]+' "$TMP/cs.log" | tr -dc '0-9')" \
    "$(grep -oE '^ +Passed: [0-9]+' "$TMP/cs.log" | tr -dc '0-9')")
  vb=$(grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' "$TMP/vb.log" | tail -1 | tr -dc '0-9,') || true
  awk -v cs="$cs" -v vb="$vb" 'BEGIN { split(cs,c,","); split(vb,v,",");
    pasaron = c[2] + v[1] - v[2] - v[3] - v[4]; fallaron = c[1] + v[2] + v[3];
    printf "C#: %d passed, %d failed; VB: %d passed, %d failed\n", c[2], c[1], v[1]-v[2]-v[3]-v[4], v[2]+v[3];
    printf "%d passed, %d failed\n", pasaron, fallaron }'
  [ "$cs" != "," ] && [ -n "$vb" ] || rc=1
  return $rc
}

case "${1:-}" in
  test) probar ;;
  admin)
    compilar_vb; iniciar_sql
    cd 001_Administracion/src/bin/Debug
    if [ -n "${DISPLAY:-}" ]; then MONO_IOMAP=all mono Administracion.exe; else MONO_IOMAP=all xvfb-run -a mono Administracion.exe; fi ;;
  app)
    iniciar_smtp; iniciar_api
    dotnet build stubs/MauiHost/MauiHost.csproj -v q -nologo >/dev/null
    echo "Abrí en un navegador la URL que sigue (usuario demo, clave Demo_2026). Ctrl+C para salir."
    dotnet stubs/MauiHost/bin/Debug/net10.0/MauiHost.dll ;;
  example)
    iniciar_sql; iniciar_smtp
    dotnet run --project 002_PELDARA/ejemplo/Ejemplo.csproj -- "Server=127.0.0.1,$SQL_PUERTO;Database=Peaje_PELDARIA;User Id=sa;Password=sa;Encrypt=False" ;;
  *) echo "uso: bash run.sh test|admin|app|example" >&2; exit 2 ;;
esac
