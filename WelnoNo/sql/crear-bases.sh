#!/bin/bash
# Creates the program's set of databases for one licence and year, from the scripts in this
# folder, through the SQL Server stand-in's script mode (stubs/SqlServer):
#   BDSeg, BDOpe_<lic>_<year>, BDCxc_<lic>_<year>, BDCnt_<lic>_<year>, BDPdv_<lic>_<year>,
#   BDRfc_<lic>_<year>.
# Each database is dropped first ("SqlServer drop") and made again ("SqlServer apply <database>
# <file.sql>", which creates the database, splits the script on GO and runs each batch), so the
# set starts from scratch; BDSeg is shared by every licence and year and is made again too.
# BDCxc comes out as it stands before the updater (claActBDCxc.AutVerCxc) has run.
#
# Usage: crear-bases.sh LIC YEAR [options for the stand-in, e.g. --pg "Host=...;Username=..."]
#   LIC: licence number, 6 digits (e.g. 000999); YEAR: 4 digits (e.g. 2026).
#   SQLSERVER_DLL names the built stand-in (default:
#   stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll of this repository).
set -euo pipefail
if [ $# -lt 2 ] || ! [[ $1 =~ ^[0-9]{6}$ ]] || ! [[ $2 =~ ^[0-9]{4}$ ]]; then
  echo "uso: $0 LICENCIA(6 digitos) AÑO(4 digitos) [opciones de SqlServer, p. ej. --pg CONEXION]" >&2
  exit 2
fi
LIC=$1
ANO=$2
shift 2
EXTRA=("$@")
SQL=$(cd "$(dirname "$0")" && pwd)
DLL=${SQLSERVER_DLL:-$SQL/../../stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll}

crear() {
  dotnet "$DLL" drop "$1" ${EXTRA[@]+"${EXTRA[@]}"}
  dotnet "$DLL" apply "$1" "$SQL/$2" ${EXTRA[@]+"${EXTRA[@]}"}
}

crear BDSeg BDSeg.sql
crear "BDOpe_${LIC}_${ANO}" BDOpe.sql
crear "BDCxc_${LIC}_${ANO}" BDCxc.sql
crear "BDCnt_${LIC}_${ANO}" BDCnt.sql
crear "BDPdv_${LIC}_${ANO}" BDPdv.sql
crear "BDRfc_${LIC}_${ANO}" BDRfc.sql
