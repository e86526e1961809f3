#!/usr/bin/env bash
# Starts the Lab Monitor on this machine: builds when a source is newer than the program, starts
# the stand-in Core service and reader, lays down a Configuration.xml in the program's data folder
# when there is none, runs the program with Mono (inside xvfb-run without a display) and stops the
# stand-ins when it ends. Ports: CORE_PORT (default 8731), READER_PORT (default 4000).
set -eu
root=$(cd "$(dirname "$0")" && pwd)
core_port=${CORE_PORT:-8731}; reader_port=${READER_PORT:-4000}
exe=$root/001_RenroNexSelrozoLabMonitor/src/bin/Debug/net48/RenroNex.Selrozo.LabMonitor.exe
if [ ! -f "$exe" ] || [ -n "$(find "$root"/00* "$root"/stubs -name bin -prune -o -name obj -prune -o -name out -prune -o -type f -newer "$exe" -print -quit)" ]; then
  dotnet build "$root/LabMonitor.slnx" -nologo -v q >&2; touch "$exe"
fi
# The Core endpoint named in Configuration.xml (netTcp_CoreMain) points at the stand-in's port.
sed -i "s#net.tcp://localhost:[0-9]*/CoreService\"#net.tcp://localhost:$core_port/CoreService\"#" "$exe.config"

logs=$(mktemp -d); link=$root/stubs/ReaderStandIn/out/reader
shim=$(bash "$root/stubs/ReaderStandIn/start.sh" --shim)
rm -f "$link"
bash "$root/stubs/CoreStandIn/start.sh" "$core_port" </dev/null >"$logs/core.log" 2>&1 & core=$!
bash "$root/stubs/ReaderStandIn/start.sh" --port "$reader_port" >"$logs/reader.log" 2>&1 & reader=$!
trap 'kill $core $reader 2>/dev/null || true' EXIT
for _ in $(seq 120); do
  grep -q "running" "$logs/core.log" && [ -e "$link" ] && break
  kill -0 $core 2>/dev/null && kill -0 $reader 2>/dev/null || { cat "$logs"/*.log >&2; exit 1; }
  sleep 1
done
echo "stand-ins: Core on port $core_port, reader at $link (logs in $logs)"

# Mono's common application data folder is /usr/share; the program adds company and product.
data=/usr/share/RenleTro/RenroNex.Selrozo.LabMonitor
mkdir -p "$data/Data"
[ -f "$data/Configuration.xml" ] || cat >"$data/Configuration.xml" <<EOF
<?xml version="1.0"?>
<configuration>
  <configSections>
    <section name="AppConfig" requirePermission="false" type="System.Configuration.NameValueSectionHandler,System,Version=1.0.3300.0, Culture=neutral, PublicKeyToken=b77a5c561934e089" />
  </configSections>
  <AppConfig>
    <add key="RFIDCOMPort" value="$link" />
    <add key="CoreEndPointName" value="netTcp_CoreMain" />
    <add key="FacilityId" value="101" />
    <add key="FacilityName" value="North Research Campus" />
    <add key="ChemAreaId" value="11" />
    <add key="ChemAreaName" value="Organic Synthesis Lab" />
    <add key="DesktopFolder" value="$data/Data" />
    <add key="ChemAreaFile" value="$data/Data/SelrozoChemArea.txt" />
  </AppConfig>
</configuration>
EOF

x=(); [ -n "${DISPLAY:-}" ] || x=(xvfb-run -a -s "-screen 0 1280x1024x24")
cd "$(dirname "$exe")"
MONO_IOMAP=all LD_PRELOAD=$shim "${x[@]}" mono "$exe" "$@"
