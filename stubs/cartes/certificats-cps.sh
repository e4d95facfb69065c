#!/bin/sh
# Stand-in for the certificates of the test CPS card (stubs/cartes/CPS.txt), which the DMP and MSSanté code
# loads from the certificate store (DMPLibrary BaseService.loadCertificates): a test authority, the card's
# authentication certificate (client authentication and smart card logon) and its signature certificate
# (non-repudiation), from the same issuer, with the card's practitioner in their subject (CN = id type and
# national id, SN, G, OU = structure) and the extensions chargerInformationsMedecinDeCertificat reads
# (profession 1.2.250.1.71.1.2.7, savoir-faire 1.2.250.1.71.4.2.5). Made with openssl and put with their
# keys into Mono's CurrentUser\My store with certmgr, where the store does not hold them yet.
#   stubs/cartes/certificats-cps.sh        (IxraNix/start.sh and the tests call it)
set -e
CN=899900012345
if certmgr -list -c My 2>/dev/null | grep -q "CN=$CN"; then exit 0; fi
command -v openssl >/dev/null 2>&1 || apt-get install -y openssl >/dev/null
d=$(mktemp -d)
trap 'rm -rf "$d"' EXIT
cat > "$d/ext.cnf" <<FIN
[auth]
basicConstraints = CA:FALSE
keyUsage = critical, digitalSignature, keyEncipherment
extendedKeyUsage = clientAuth, 1.3.6.1.4.1.311.20.2.2
1.2.250.1.71.1.2.7 = ASN1:INTEGER:10
1.2.250.1.71.4.2.5 = ASN1:SEQUENCE:savoirfaire
[sign]
basicConstraints = CA:FALSE
keyUsage = critical, nonRepudiation
1.2.250.1.71.1.2.7 = ASN1:INTEGER:10
1.2.250.1.71.4.2.5 = ASN1:SEQUENCE:savoirfaire
[savoirfaire]
sf = UTF8:SM54
FIN
sujet="/C=FR/O=CABINET DU DR MEDECIN/OU=499900012/SN=MEDECIN/GN=UTILISATEUR/CN=$CN"
openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/C=FR/O=IxraNix test/CN=AC IXRANIX TEST CPS" \
  -keyout "$d/ac.key" -out "$d/ac.crt" 2>/dev/null
for c in auth sign; do
  openssl req -new -newkey rsa:2048 -nodes -subj "$sujet" -keyout "$d/$c.key" -out "$d/$c.csr" 2>/dev/null
  openssl x509 -req -in "$d/$c.csr" -CA "$d/ac.crt" -CAkey "$d/ac.key" -set_serial "0x$(openssl rand -hex 8)" \
    -days 1095 -extfile "$d/ext.cnf" -extensions "$c" -out "$d/$c.crt" 2>/dev/null
  # PKCS#12 with SHA-1 and 3DES: the forms Mono reads.
  openssl pkcs12 -export -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 -inkey "$d/$c.key" -in "$d/$c.crt" \
    -passout pass:cps -out "$d/$c.p12"
  certmgr -add -c My "$d/$c.crt" >/dev/null
  certmgr -importKey -c -p cps My "$d/$c.p12" >/dev/null
done
