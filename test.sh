#!/usr/bin/env bash
# Builds every project and runs the xunit tests under Mono, with a temporary HOME so that the
# tests' registry keys and application data never touch the machine's own.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Teldato.slnx -nologo -v quiet
packages="${NUGET_PACKAGES:-$HOME/.nuget/packages}"
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
home=$(mktemp -d)
mkdir -p "$home/tmp"
trap 'rm -rf "$home"' EXIT
HOME="$home" MONO_REGISTRY_PATH="$home/machine-registry" XDG_CONFIG_HOME="$home/.config" XDG_DATA_HOME="$home/.local/share" TMPDIR="$home/tmp" MONO_IOMAP=all \
  mono "$runner" tests/TeldatoTests/bin/Debug/net48/TeldatoTests.dll -parallel none -noappdomain "$@"
