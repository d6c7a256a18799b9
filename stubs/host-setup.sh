#!/usr/bin/env bash
# Stand-in for this machine's Windows side, for valletix under Mono:
# - being logged in as a Windows administrator: Mono's WindowsPrincipal.IsInRole("BUILTIN\Administrators")
#   is true for a user in the Unix group of that name, so this creates the group and adds the user running it;
# - the logging service's setting: given a log file's path, it registers it as the Path value of the key
#   HKEY_LOCAL_MACHINE\Software\Garmetra Software\Printer Guardian XP\LoggerSettings that the report reads,
#   kept by Mono under /etc/mono/registry (key names in lower case, values in values.xml).
# Run as root: stubs/host-setup.sh [LOG.pgl]
set -e
group='BUILTIN\Administrators'
user=${SUDO_USER:-$(id -un)}
getent group "$group" >/dev/null || groupadd "$group"
id -nG "$user" | tr ' ' '\n' | grep -qxF "$group" || usermod -aG "$group" "$user"
if [ -n "${1:-}" ]; then
  key='/etc/mono/registry/LocalMachine/software/garmetra software/printer guardian xp/loggersettings'
  path=$(realpath "$1" | sed 's/&/\&amp;/g; s/</\&lt;/g')
  mkdir -p "$key"
  printf '<values>\n<value name="Path"\ntype="string">%s</value>\n</values>\n' "$path" > "$key/values.xml"
fi
