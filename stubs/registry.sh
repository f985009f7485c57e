#!/usr/bin/env bash
# Stand-in for the Windows registry keys that ComprobarVirus reads: every Windows install has them,
# Mono's registry (folders under $MONO_REGISTRY_PATH, default /etc/mono/registry, and under
# ~/.mono/registry) does not. Creates the three Run keys and the two Shell Folders keys where they
# are missing, the values "Common Startup" and "Startup" pointing at two startup folders that it
# creates. Existing keys and values are left alone.
set -eu
maquina=${MONO_REGISTRY_PATH:-/etc/mono/registry}
usuario=$HOME/.mono/registry
clave=software/microsoft/windows/currentversion

# valor KEY NAME FOLDER: the key, and its string value NAME pointing at FOLDER where it has none
valor() {
  mkdir -p "$1" "$3"
  [ -f "$1/values.xml" ] || echo '<values/>' > "$1/values.xml"
  grep -q "name=\"$2\"" "$1/values.xml" ||
    sed -i -e 's|<values/>|<values></values>|' \
      -e "s|</values>|<value name=\"$2\" type=\"string\">$3</value>\n</values>|" "$1/values.xml"
}
mkdir -p "$maquina/LocalMachine/$clave/run" "$maquina/Users/.default/$clave/run" "$usuario/CurrentUser/$clave/run"
valor "$maquina/LocalMachine/$clave/explorer/shell folders" "Common Startup" /etc/xdg/autostart
valor "$usuario/CurrentUser/$clave/explorer/shell folders" "Startup" "${XDG_CONFIG_HOME:-$HOME/.config}/autostart"
