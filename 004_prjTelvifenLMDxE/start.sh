#!/usr/bin/env bash
# Starts 004 (the Ethernet configurator) against the stand-in Ethernet module of stubs/004-module,
# which listens on 127.0.0.1 only (TCP 502 Modbus, TCP 503 config frames and terminal, UDP 503
# discovery, and a TFTP client). The saved settings point the program's IP box at 127.0.0.1 before it starts; set the
# Broadcast Address box to 127.0.0.1 before a UDP Broadcast. Extra arguments go to the program
# (-f factory mode, -P PROFINET).
# Usage: bash 004_prjTelvifenLMDxE/start.sh [-f|-P]
set -eu
root=$(cd "$(dirname "$0")/.." && pwd)
dotnet build "$root/004_prjTelvifenLMDxE/src/prjTelvifenLMDxE.vbproj" -nologo -v q
exe=$root/004_prjTelvifenLMDxE/src/bin/Debug/net48/prjTelvifenLMDxE.exe
export MONO_IOMAP=all
# Captions of the small buttons and labels fit with a narrower stand-in for Microsoft Sans Serif.
export FONTCONFIG_FILE=$root/004_prjTelvifenLMDxE/fonts.conf

# Mono keeps user settings in <LocalApplicationData>/<company>/<exe>_Url_<sha1 of the exe URL>/user.config.
dir=${XDG_DATA_HOME:-$HOME/.local/share}/prjTelvifenLMDxE/prjTelvifenLMDxE.exe_Url_$(printf 'file://%s' "$exe" | sha1sum | cut -c1-40)
mkdir -p "$dir"
if [ -f "$dir/user.config" ]; then
    sed -i '/name="IP_ADDRESS"/,/<\/value>/s|<value>.*</value>|<value>127.0.0.1</value>|' "$dir/user.config"
else
    cat > "$dir/user.config" <<'XML'
<?xml version="1.0" encoding="utf-8"?>
<configuration>
  <configSections>
    <sectionGroup name="userSettings" type="System.Configuration.UserSettingsGroup, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089">
      <section name="prjTelvifenLMDxE.My.MySettings" type="System.Configuration.ClientSettingsSection, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089" allowExeDefinition="MachineToLocalUser" requirePermission="false" />
    </sectionGroup>
  </configSections>
  <userSettings>
    <prjTelvifenLMDxE.My.MySettings>
      <setting name="IP_ADDRESS" serializeAs="String">
        <value>127.0.0.1</value>
      </setting>
      <setting name="REMOTE_PORT" serializeAs="String">
        <value>503</value>
      </setting>
    </prjTelvifenLMDxE.My.MySettings>
  </userSettings>
</configuration>
XML
fi

# The stand-in module (stubs/004-module) on 127.0.0.1: each line appended to $power cycles its
# power, which in upgrade mode makes it ask the program's TFTP server for its file. With -P (the
# program's PROFINET tab) the module is a PROFINET one.
dotnet build "$root/stubs/004-module/ModuleStandIn.vbproj" -nologo -v q
power=${TMPDIR:-/tmp}/004-module.power
: > "$power"
profinet=
if [ "$*" = -P ]; then profinet=-P; fi
tail -f --pid=$$ "$power" | mono "$root/stubs/004-module/bin/Debug/net48/ModuleStandIn.exe" 127.0.0.1 $profinet &
standin=$!
trap 'kill $standin 2>/dev/null' EXIT
echo "Module stand-in on 127.0.0.1; to cycle its power: echo >> $power"
mono "$exe" "$@"
