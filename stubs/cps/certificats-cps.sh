#!/bin/sh
# Stand-in for the CPS card's certificates (no card here): a test CA, an authentication certificate (EKU
# clientAuth + smartcardLogon) and a signature certificate (KeyUsage nonRepudiation) of the same issuer, with the
# practitioner's identity as DMPLibrary BaseService reads it (CN=<type><id>, SN=, G=, OU=<structure>; extensions
# 1.2.250.1.71.1.2.7 profession 10 and 1.2.250.1.71.4.2.5 savoir-faire SM26), made with openssl and put with their
# keys into Mono's CurrentUser\My store (certmgr), where loadPkcs11Certificates looks. Does nothing when the store
# already holds them. Run by start.sh and by the DMP tests.
set -e
command -v openssl >/dev/null 2>&1 || apt-get install -y openssl >/dev/null
if certmgr -list -c My 2>/dev/null | grep -q "AC IXRANIX TEST CPS"; then exit 0; fi
d=$(mktemp -d)
trap 'rm -rf "$d"' EXIT
cat > "$d/ext.cnf" <<'FIN'
[auth]
basicConstraints=CA:FALSE
keyUsage=digitalSignature,keyEncipherment
extendedKeyUsage=clientAuth,1.3.6.1.4.1.311.20.2.2
1.2.250.1.71.1.2.7=DER:02:01:0A
1.2.250.1.71.4.2.5=DER:30:06:0C:04:53:4D:32:36
[sign]
basicConstraints=CA:FALSE
keyUsage=nonRepudiation
1.2.250.1.71.1.2.7=DER:02:01:0A
1.2.250.1.71.4.2.5=DER:30:06:0C:04:53:4D:32:36
FIN
sujet="/CN=810001234567/SN=MEDECIN/GN=JEAN/OU=499900053986009/O=CABINET IXRANIX TEST"
openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=AC IXRANIX TEST CPS" -keyout "$d/ca.key" -out "$d/ca.crt" 2>/dev/null
for c in auth sign; do
  openssl req -newkey rsa:2048 -nodes -subj "$sujet" -keyout "$d/$c.key" -out "$d/$c.csr" 2>/dev/null
  openssl x509 -req -in "$d/$c.csr" -CA "$d/ca.crt" -CAkey "$d/ca.key" -CAcreateserial -days 1825 \
    -extfile "$d/ext.cnf" -extensions $c -out "$d/$c.crt" 2>/dev/null
  openssl pkcs12 -export -inkey "$d/$c.key" -in "$d/$c.crt" -passout pass:cps -out "$d/$c.p12" -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1
  certmgr -importKey -c -p cps My "$d/$c.p12" >/dev/null
  certmgr -add -c My "$d/$c.crt" >/dev/null
done
