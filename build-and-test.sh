#!/bin/bash
# Compila todas las partes y las pruebas, y pasa las pruebas con una pantalla virtual desde la
# carpeta de salida de las pruebas (allí está config.ini, como junto a Calvavan.exe).
set -e
cd "$(dirname "$0")"
dotnet build Calvavan.sln
export MONO_IOMAP=all LD_LIBRARY_PATH=/usr/lib/lp_solve
# Con un vivero grande casi toda la recolección (y los finalizadores de las fuentes de libgdiplus)
# ocurre en Programa.Cierra, entre prueba y prueba; si aun así Mono cae, el límite de tiempo corta
# su informe de fallo, que se queda colgado. Sin dominio de aplicación propio no hay descarga al
# final, que a veces no acaba (aborta el hilo de los Timer de Mono a media ordenación).
export MONO_GC_PARAMS=nursery-size=64m
cd tests/bin/Debug/net48
timeout -k 30 1800 xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  Calvavan.Tests.dll -noshadow -appdomains denied
