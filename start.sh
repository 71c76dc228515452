#!/usr/bin/env bash
# Builds the program and starts it under Mono (under Xvfb where there is no display).
# Arguments are handed to the program (user ID, password, place code, mode[, person number]).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/EturanKanri.vbproj -nologo -v q -clp:ErrorsOnly
if [ -x db/setup.sh ]; then db/setup.sh; fi
export MONO_IOMAP=all
# Without a sound card, Mono plays each message box's sound on a thread that keeps spinning; a
# null ALSA device lets the sound end at once.
ls /dev/snd/pcm* >/dev/null 2>&1 || export ALSA_CONFIG_PATH="$PWD/tools/asound-null.conf"
cd src/bin/Debug/net48
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a mono EturanKanri.exe "$@"; else exec mono EturanKanri.exe "$@"; fi
