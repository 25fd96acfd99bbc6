# Sourced by tools/test.sh and tools/start.sh: installs what a fresh Debian machine lacks (Mono, Xvfb,
# PostgreSQL, the NTLM mechanism for Windows sign-in, fonts, libgdiplus, gcc for the shell32 stand-in, the mail servers, a printer) and sets Mono's environment.
need=""
for p in mono-complete xvfb xauth postgresql gss-ntlmssp fonts-dejavu-core libgdiplus gcc libc6-dev dovecot-imapd python3-aiosmtpd cups-bsd printer-driver-cups-pdf locales; do
  dpkg -s $p >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
export MONO_IOMAP=all
# The scripts run Mono in the German culture (LANG=de_DE.UTF-8); the C library needs that locale too, or Mono's
# default encoding is ASCII (umlauts in the console and in files written with it become '?').
locale -a 2>/dev/null | grep -qx de_DE.utf8 || localedef -i de_DE -f UTF-8 de_DE.UTF-8
# Windows sign-in (Integrated Security) under Mono: GSSAPI's NTLM mechanism (gss-ntlmssp) takes the
# local user from this file; the SQL Server stand-in accepts the sign-in.
export NTLM_USER_FILE=${NTLM_USER_FILE:-/tmp/dispocalc-ntlm-user}
[ -f "$NTLM_USER_FILE" ] || echo "WORKGROUP:$(id -un):dispocalc" > "$NTLM_USER_FILE"
# Printing (the lists' print preview): CUPS with its PDF printer as the default printer.
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd || true
for i in $(seq 1 50); do lpstat -r >/dev/null 2>&1 && break; sleep 0.1; done
lpstat -p PDF >/dev/null 2>&1 || { lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd && lpadmin -d PDF; } 2>/dev/null || true
