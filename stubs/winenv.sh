#!/usr/bin/env bash
# The stand-in Windows: sets the environment that LanvaVik expects of Windows around any
# command, then runs it. Usage: stubs/winenv.sh COMMAND [ARGUMENTS...]
set -euo pipefail
stubs=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
# Paths built with backslashes (Environ("AppData") & "\LanreRio Software\...") work under Mono.
export MONO_IOMAP=all
export AppData="${AppData:-$HOME/.config}"
# netsh and ipconfig stand-ins live in %SystemRoot%\System32, found through PATH.
export SystemRoot="$stubs/Windows"
export PATH="$SystemRoot/System32:$PATH"
# Mono's registry (the HKLM machine store), kept outside the tracked files.
export MONO_REGISTRY_PATH="${MONO_REGISTRY_PATH:-${XDG_STATE_HOME:-$HOME/.local/state}/LanvaVik/registry}"
mkdir -p "$MONO_REGISTRY_PATH" "$AppData/LanreRio Software/LanreRio NetSet"
exec "$@"
