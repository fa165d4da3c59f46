#!/usr/bin/env bash
# Makes the test inputs with openssl: a CSD-like certificate (with an OU and an SAT-style serial),
# a FIEL-like one (no OU), an expired one, and their key as DER PKCS#8 encrypted with "clave123".
set -euo pipefail
cd "$(dirname "$0")"
openssl genrsa -out llave.pem 1024
openssl pkcs8 -topk8 -v2 des3 -in llave.pem -outform DER -passout pass:clave123 -out csd.key
openssl req -x509 -new -key llave.pem -days 36500 -outform DER -out csd.cer \
  -subj "/C=MX/O=EMPRESA DEMO/OU=SUCURSAL 1/CN=EMPRESA DEMO SA DE CV" \
  -set_serial 0x3330303031303030303030333030303233373038
openssl req -x509 -new -key llave.pem -days 36500 -outform DER -out fiel.cer -subj "/C=MX/CN=PERSONA FISICA"
openssl req -new -key llave.pem -subj "/C=MX/OU=SUCURSAL 1/CN=VENCIDO" |
  openssl x509 -req -key llave.pem -days -1 -outform DER -out vencido.cer
rm llave.pem
