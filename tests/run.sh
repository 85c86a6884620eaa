#!/usr/bin/env bash
# Builds the program and its tests into a new temp folder and runs them there under Mono with
# xunit's console runner. That folder is then the program's folder (Application.StartupPath),
# where it reads slabdefault.dft and SlabHelp.chm and writes userdefault.dft and Error.txt, and
# the current folder, so the tests write only there. Needs a display (DISPLAY).
set -euo pipefail
out=$(mktemp -d)
dotnet build "$(dirname "$0")/Slab.Tests.vbproj" -o "$out" -nologo -clp:ErrorsOnly
cd "$out"
MONO_IOMAP=all mono xunit.console.exe Slab.Tests.dll -noappdomain "$@"
