#!/bin/sh
# Makes a stand-in smart card for the XML signer's ESYA stand-in: a self-signed test certificate and key as
# FOLDER/NAME.p12 (PKCS#12, password = PIN) and the certificate alone as FOLDER/NAME.cer.
# Usage: make-test-card.sh FOLDER [NAME] [PIN]   (defaults: the reader and PIN the window's "İmzala" uses)
set -e
folder=$1
name=${2:-ACS CCID USB Reader 0}
pin=${3:-12345}
mkdir -p "$folder"
tmp=$(mktemp -d)
trap 'rm -rf "$tmp"' EXIT
openssl req -x509 -newkey rsa:2048 -nodes -days 365 -subj "/CN=Test $name/C=TR" \
    -keyout "$tmp/key.pem" -out "$tmp/cert.pem" 2>/dev/null
# Mono reads only the older PKCS#12 encryption.
openssl pkcs12 -export -legacy -in "$tmp/cert.pem" -inkey "$tmp/key.pem" -passout "pass:$pin" -out "$folder/$name.p12"
openssl x509 -in "$tmp/cert.pem" -outform DER -out "$folder/$name.cer"
