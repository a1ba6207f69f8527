#!/usr/bin/env bash
# Starts one part as the revision menu did: ./start.sh 005 builds it if needed and runs its .exe
# with mono, passing "Maths Revision V1.0".
set -eu
cd "$(dirname "$0")"
dir=$(ls -d "${1:?usage: ./start.sh NNN}"_*/src)
dotnet build "$dir" -nologo -v q >/dev/null
cd "$dir/bin/Debug/net48"
MONO_IOMAP=all exec mono "$(ls *.exe | head -n 1)" Maths Revision V1.0
