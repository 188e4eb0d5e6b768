#!/usr/bin/env bash
# Starts VAT Filer here: the CM+ host's setup step, the gateway and VIES stand-ins on 127.0.0.1,
# the program's config pointed at them, then the program under Mono. Build first.
set -euo pipefail
cd "$(dirname "$0")"
out=VATFiler/bin/Debug/net48
mono "$out/CMPlus.exe" /tmp/VATFiler/CM
mono stubs/HMRCGateway/bin/Debug/net48/HMRCGateway.exe 18080 & gateway=$!
mono stubs/VIES/bin/Debug/net48/VIES.exe 18741 & vies=$!
trap 'kill $gateway $vies' EXIT
sed -i -e 's#https://test-transaction-engine.tax.service.gov.uk/#http://127.0.0.1:18080/#' \
  -e 's#http://ec.europa.eu/taxation_customs/vies/services/checkVatService#http://127.0.0.1:18741/#' "$out/VATFiler.exe.config"
cd "$out"
MONO_IOMAP=all mono VATFiler.exe
