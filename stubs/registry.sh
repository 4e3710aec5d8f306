#!/bin/sh
# Stand-in for the registry values that Windows (regional settings) and the FileMyster
# installer would have set; Mono keeps its registry in values.xml files. Each value is
# created only when its key has none yet.
set -e
value() { # folder name text
  mkdir -p "$1"
  [ -f "$1/values.xml" ] || printf '<values>\n</values>\n' > "$1/values.xml"
  grep -q "name=\"$2\"" "$1/values.xml" ||
    sed -i "s#</values>#<value name=\"$2\"\ntype=\"string\">$3</value>\n</values>#" "$1/values.xml"
}
user="$HOME/.mono/registry/CurrentUser/control panel/international"
machine="/etc/mono/registry/LocalMachine/software/filemyster"
value "$user" sShortDate dd/MM/yyyy
value "$user" sTimeFormat HH:mm:ss
value "$machine" status 0
value "$machine" confPaths ""
