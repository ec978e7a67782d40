#!/usr/bin/env bash
# Builds the library, the example, the tests and the stand-in; imports the test
# certificate; starts the stand-in; runs the tests under Mono (Xvfb for the windows).
# Needs what .ci/run installs: dotnet, mono-complete, xvfb, openssl and the pt_BR.ISO-8859-1 locale.
set -euo pipefail
cd "$(dirname "$0")/.."
# Code page 1252 for Encoding.Default, as on the hosts' Windows; backslash paths as on Windows.
export LANG=pt_BR.ISO-8859-1 LC_ALL=pt_BR.ISO-8859-1 MONO_IOMAP=all
W=$PWD/tests/work
mkdir -p "$W"

# The test certificate is fixed: Mono loses the private key of a certificate in its store when a
# key parameter is a byte shorter than usual, which a key made on each run would sometimes be.
openssl pkcs12 -export -legacy -in tests/certificado/teste.pem -out "$W/teste.pfx" -passout pass:1234
openssl x509 -in tests/certificado/teste.pem -out "$W/teste.pem"
openssl x509 -in tests/certificado/teste.pem -outform der -out "$W/teste.cer"
certmgr -importKey -c -p 1234 My "$W/teste.pfx" > /dev/null
certmgr -add -c My "$W/teste.cer" > /dev/null
# A second certificate, without key and without a common name, so that the picker's list has an
# order to change and an issuer that names no CN.
[ -f "$W/outro.cer" ] || openssl req -x509 -newkey rsa:2048 -nodes -keyout /dev/null -subj "/O=OUTRA EMPRESA LTDA" -outform der -out "$W/outro.cer" 2> /dev/null
certmgr -add -c My "$W/outro.cer" > /dev/null
export NFSE_TEST_SERIAL=$(openssl x509 -in "$W/teste.pem" -noout -serial | cut -d= -f2)

dotnet build example/Exemplo.vbproj -nologo -v q -o "$W/bin"
dotnet build tests/InteropNFSe.Tests/InteropNFSe.Tests.vbproj -nologo -v q -o "$W/bin"
dotnet build stubs/StandIn/StandIn.vbproj -nologo -v q -o "$W/standin"

dotnet "$W/standin/StandIn.dll" "$W/bin/InteropNFSe.dll" 18080 "$W/standin-state" > "$W/standin.log" 2>&1 &
STANDIN=$!
trap 'kill $STANDIN 2>/dev/null || true' EXIT
for _ in $(seq 100); do grep -q "listening" "$W/standin.log" && break; sleep 0.2; done
# cert-sync replaces the user's trusted roots: the stand-in's CA and the test certificate, which
# Signer.Verify checks as a chain, go together. Its BTLS store names files by subject hash and,
# replacing a root of the same subject made by an earlier run, deletes the new one: start empty.
cat "$W/teste.pem" "$W/standin-state/ca.crt" > "$W/confianca.pem"
rm -rf ~/.config/.mono/new-certs/Trust
cert-sync --user "$W/confianca.pem" > /dev/null
export http_proxy=http://127.0.0.1:18080

rm -f "$W/resultado.xml"
set +e
# One test at a time: Mono's Windows Forms is not thread-safe.
xvfb-run -a mono "$(find ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48 -name xunit.console.exe)" \
  "$W/bin/InteropNFSe.Tests.dll" -noshadow -parallel none -xml "$W/resultado.xml"
rc=$?
set -e
python3 - "$W/resultado.xml" <<'PY' || true
import sys, xml.etree.ElementTree as E
a = E.parse(sys.argv[1]).getroot().find('assembly')
print(f"{a.get('passed')} passed, {a.get('failed')} failed, {a.get('skipped')} skipped")
PY
exit $rc
