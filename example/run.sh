#!/bin/sh
# Arranca el ejemplo desde la raíz del proyecto: sh example/run.sh [permisos | cambio | recordar]
set -e
cd "$(dirname "$0")/.."
[ -f example/nivelesacceso.db ] || cat src/schema.sql example/muestra.sql | sqlite3 example/nivelesacceso.db
dotnet build example -c Release -v q -nologo
MONO_IOMAP=all exec mono example/bin/Release/net48/Example.exe "$@"
