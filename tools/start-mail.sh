#!/bin/bash
# Starts the mail server of the tests (and of the program, if wanted): Debian's Dovecot for IMAP and aiosmtpd
# (python3-aiosmtpd) for SMTP, on 127.0.0.1, config and mail under MAIL_DIR (/tmp). Any user name signs in with
# MAIL_PASSWORD; SMTP delivers each message into the Maildir of each recipient's local part, which Dovecot serves.
# Builds nothing; safe to run again.
# usage: tools/start-mail.sh [--env]   (--env prints export lines for eval)
# settings (environment): MAIL_DIR, SMTP_PORT, IMAP_PORT, MAIL_USER, MAIL_PASSWORD
set -e
MAIL_DIR=${MAIL_DIR:-/tmp/dispocalc-mail}
SMTP_PORT=${SMTP_PORT:-10025}
IMAP_PORT=${IMAP_PORT:-10143}
MAIL_USER=${MAIL_USER:-dispocalc}
MAIL_PASSWORD=${MAIL_PASSWORD:-dispocalc}
log() { echo "start-mail: $*" >&2; }
up() { (exec 3<>/dev/tcp/127.0.0.1/$1) 2>/dev/null; }
# mail is stored under a user other than root (Dovecot refuses uid 0); as root: nobody
if [ "$(id -u)" = 0 ]; then OWNER=nobody; AS=(runuser -u nobody --); else OWNER=$(id -un); AS=(); fi
mkdir -p "$MAIL_DIR/mail" "$MAIL_DIR/run"
[ "$(id -u)" = 0 ] && chown "$OWNER" "$MAIL_DIR/mail"

if ! up "$IMAP_PORT"; then
  # not as root, Dovecot runs all its processes as the user itself, without chroot
  ROOTLESS=""; [ "$(id -u)" = 0 ] || ROOTLESS="default_internal_user = $OWNER
default_internal_group = $(id -gn)
default_login_user = $OWNER
service anvil {
  chroot =
}
service imap-login {
  chroot =
}"
  cat > "$MAIL_DIR/dovecot.conf" <<EOF
protocols = imap
listen = 127.0.0.1
base_dir = $MAIL_DIR/run
state_dir = $MAIL_DIR/run
log_path = $MAIL_DIR/dovecot.log
ssl = no
disable_plaintext_auth = no
auth_mechanisms = plain login
mail_location = maildir:$MAIL_DIR/mail/%Ln/Maildir
passdb {
  driver = static
  args = password=$MAIL_PASSWORD
}
userdb {
  driver = static
  args = uid=$OWNER gid=$(id -gn "$OWNER") home=$MAIL_DIR/mail/%Ln
}
service imap-login {
  inet_listener imap {
    port = $IMAP_PORT
  }
  inet_listener imaps {
    port = 0
  }
}
$ROOTLESS
EOF
  log "starting Dovecot (IMAP) on port $IMAP_PORT"
  /usr/sbin/dovecot -c "$MAIL_DIR/dovecot.conf" </dev/null >>"$MAIL_DIR/dovecot.log" 2>&1
fi

if ! up "$SMTP_PORT"; then
  # the SMTP handler: each recipient's local part names the Maildir the message goes into
  cat > "$MAIL_DIR/run/maildelivery.py" <<EOF
import mailbox, os
class Deliver:
    async def handle_DATA(self, server, session, envelope):
        for r in envelope.rcpt_tos:
            home = os.path.join("$MAIL_DIR/mail", os.path.basename(r.split("@")[0].lower()))
            os.makedirs(home, exist_ok=True)
            mailbox.Maildir(os.path.join(home, "Maildir")).add(envelope.original_content)
        return "250 OK"
EOF
  chmod 644 "$MAIL_DIR/run/maildelivery.py"
  log "starting aiosmtpd (SMTP) on port $SMTP_PORT"
  PYTHONPATH="$MAIL_DIR/run" nohup "${AS[@]}" /usr/bin/python3 -m aiosmtpd -n -l "127.0.0.1:$SMTP_PORT" -c maildelivery.Deliver \
    >"$MAIL_DIR/smtp.log" 2>&1 &
fi
for i in $(seq 1 50); do up "$IMAP_PORT" && up "$SMTP_PORT" && break; sleep 0.2; done
up "$IMAP_PORT" && up "$SMTP_PORT" || { log "mail server did not start, see $MAIL_DIR/*.log"; exit 1; }
if [ "$1" = "--env" ]; then
  echo "export MAIL_HOST=127.0.0.1 MAIL_SMTP_PORT=$SMTP_PORT MAIL_IMAP_PORT=$IMAP_PORT MAIL_USER='$MAIL_USER' MAIL_PASSWORD='$MAIL_PASSWORD' MAIL_DIR='$MAIL_DIR'"
else
  echo "SMTP 127.0.0.1:$SMTP_PORT, IMAP 127.0.0.1:$IMAP_PORT, user $MAIL_USER, password $MAIL_PASSWORD"
fi
