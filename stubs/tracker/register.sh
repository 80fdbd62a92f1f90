#!/bin/sh
# Stand-in for the plane-tracking program (the host), which is not rebuilt. It only does what the
# viewer reads from it at start: the two registry values under HKEY_CURRENT_USER, LogDirectory (the
# logs folder) and SBSDirectory (the folder of basestation.sqb), each ending with a separator,
# written into Mono's registry (~/.mono/registry, or MONO_REGISTRY_PATH). It makes both folders.
# Usage: stubs/tracker/register.sh LOGS_FOLDER [AIRCRAFT_DB_FOLDER]
set -e
[ -n "$1" ] || { echo "usage: $0 LOGS_FOLDER [AIRCRAFT_DB_FOLDER]" >&2; exit 2; }
mkdir -p "$1" "${2:-$1}"
logs=$(cd "$1" && pwd)/
sbs=$(cd "${2:-$1}" && pwd)/
csharp -e "Microsoft.Win32.Registry.SetValue(@\"HKEY_CURRENT_USER\\Software\\COAA\\PlanePlotter\", \"LogDirectory\", @\"$logs\"); Microsoft.Win32.Registry.SetValue(@\"HKEY_CURRENT_USER\\Software\\COAA\\PlanePlotter\", \"SBSDirectory\", @\"$sbs\");"
echo "LogDirectory=$logs SBSDirectory=$sbs"
