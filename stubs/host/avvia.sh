#!/bin/sh
# STAND-IN for the 3D host program, which is not part of this repository: it starts a module
# as the host does, with the root folder on the command line and no key ID.
#   avvia.sh <module.exe> [root]
# Without a root, the root folder beside this script is copied to a temporary folder and used
# there, since the modules write into it (parameters, temporary files).
set -e
exe="$1"
root="$2"
if [ -z "$exe" ]; then
  echo "uso: $0 <modulo.exe> [cartella radice]" >&2
  exit 2
fi
if [ -z "$root" ]; then
  root="$(mktemp -d)/radice"
  cp -r "$(dirname "$0")/root" "$root"
  # the suite's programs that a module starts from the program folder (the root), once built
  pdm="$(dirname "$0")/../is_pdm/bin/Debug/net48/is_pdm.exe"
  if [ -f "$pdm" ]; then cp "$pdm" "$root/"; fi
fi
export MONO_IOMAP=all
exec mono "$exe" "|diroot=$root|dachi=dol3d|"
