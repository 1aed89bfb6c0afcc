#!/bin/bash
# Test hosts on 127.0.0.1 for the upload tests: FTP (pyftpdlib, port 21, plain or TLS) and SFTP (a private sshd with
# internal-sftp, port 22) on the ports 002's KellermanConnect uses, and a REST endpoint taking multipart POSTs.
# Usage: hosts.sh start|stop. Needs python3-pyftpdlib, python3-openssl and openssh-server (installs nothing).
# Files land in $HOSTS_DIR/ftproot (FTP), $HOSTS_DIR/sftphome -> the user's home (SFTP), $HOSTS_DIR/rest (REST).
set -e
HOSTS_DIR=${HOSTS_DIR:-/tmp/ci-hosts}; HOSTS_USER=${HOSTS_USER:-ftptest}; HOSTS_PASS=${HOSTS_PASS:-ftptest-pw}
FTP_PORT=${FTP_PORT:-21}; SSH_PORT=${SSH_PORT:-22}; REST_PORT=${REST_PORT:-8765}
up() { (exec 3<>/dev/tcp/127.0.0.1/$1) 2>/dev/null; }
wait_port() { for i in $(seq 50); do up "$1" && return 0; sleep 0.2; done; echo "port $1 not up" >&2; return 1; }
# POST /upload: stores each file part in $HOSTS_DIR/rest, answers "success"; other paths or no file: an error text.
REST_PY='
import sys, os, http.server, email.parser, email.policy
store = sys.argv[2]
class H(http.server.BaseHTTPRequestHandler):
    def do_POST(self):
        body = self.rfile.read(int(self.headers.get("Content-Length", 0)))
        msg = email.parser.BytesParser(policy=email.policy.default).parsebytes(
            b"Content-Type: " + self.headers.get("Content-Type", "").encode() + b"\r\n\r\n" + body)
        names = []
        if self.path == "/upload" and msg.is_multipart():
            for p in msg.iter_parts():
                if p.get_filename():
                    open(os.path.join(store, os.path.basename(p.get_filename())), "wb").write(p.get_payload(decode=True))
                    names.append(p.get_filename())
        code, text = (200, "success") if names else ((404, "No upload service at " + self.path) if self.path != "/upload" else (400, "No file in the request"))
        self.send_response(code); self.send_header("Content-Type", "text/plain"); self.end_headers()
        self.wfile.write(text.encode())
http.server.HTTPServer(("127.0.0.1", int(sys.argv[1])), H).serve_forever()
'
# FTP for the user, plain or with AUTH TLS (FtpWebRequest with EnableSsl): a self-signed certificate made here.
FTP_PY='
import sys
from OpenSSL import crypto
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import TLS_FTPHandler
from pyftpdlib.servers import FTPServer
port, root, user, pw, pem = sys.argv[1:6]
k = crypto.PKey(); k.generate_key(crypto.TYPE_RSA, 2048)
c = crypto.X509(); c.get_subject().CN = "127.0.0.1"; c.set_serial_number(1); c.gmtime_adj_notBefore(0); c.gmtime_adj_notAfter(86400)
c.set_issuer(c.get_subject()); c.set_pubkey(k); c.sign(k, "sha256")
open(pem, "wb").write(crypto.dump_privatekey(crypto.FILETYPE_PEM, k) + crypto.dump_certificate(crypto.FILETYPE_PEM, c))
a = DummyAuthorizer(); a.add_user(user, pw, root, perm="elradfmwMT")
TLS_FTPHandler.certfile = pem; TLS_FTPHandler.authorizer = a
FTPServer(("127.0.0.1", int(port)), TLS_FTPHandler).serve_forever()
'
case "$1" in
start)
  mkdir -p "$HOSTS_DIR/ftproot/upload" "$HOSTS_DIR/ftproot/ImageRamp" "$HOSTS_DIR/rest" /run/sshd
  id "$HOSTS_USER" >/dev/null 2>&1 || useradd -m -s /bin/bash "$HOSTS_USER"
  echo "$HOSTS_USER:$HOSTS_PASS" | chpasswd
  home=$(getent passwd "$HOSTS_USER" | cut -d: -f6)
  mkdir -p "$home/upload" && chown "$HOSTS_USER:" "$home/upload" && ln -sfn "$home" "$HOSTS_DIR/sftphome"
  /usr/bin/python3 -c "$FTP_PY" "$FTP_PORT" "$HOSTS_DIR/ftproot" "$HOSTS_USER" "$HOSTS_PASS" "$HOSTS_DIR/ftp.pem" >"$HOSTS_DIR/ftp.log" 2>&1 &
  echo $! >"$HOSTS_DIR/ftp.pid"
  /usr/bin/python3 -c "$REST_PY" "$REST_PORT" "$HOSTS_DIR/rest" >"$HOSTS_DIR/rest.log" 2>&1 &
  echo $! >"$HOSTS_DIR/rest.pid"
  if up "$SSH_PORT"; then
    echo "port $SSH_PORT already serves SSH: using that server for SFTP"
  else
    [ -f "$HOSTS_DIR/host_ed25519" ] || ssh-keygen -q -t ed25519 -N '' -f "$HOSTS_DIR/host_ed25519"
    printf '%s\n' "Port $SSH_PORT" "ListenAddress 127.0.0.1" "HostKey $HOSTS_DIR/host_ed25519" "PidFile $HOSTS_DIR/sshd.pid" \
      "UsePAM no" "PasswordAuthentication yes" "KbdInteractiveAuthentication no" "PubkeyAuthentication no" \
      "AllowUsers $HOSTS_USER" "Subsystem sftp internal-sftp" >"$HOSTS_DIR/sshd_config"
    /usr/sbin/sshd -f "$HOSTS_DIR/sshd_config" -E "$HOSTS_DIR/sshd.log"
  fi
  wait_port "$FTP_PORT"; wait_port "$SSH_PORT"; wait_port "$REST_PORT"
  echo "test hosts up: FTP :$FTP_PORT, SFTP :$SSH_PORT, REST http://127.0.0.1:$REST_PORT/upload; user $HOSTS_USER; files under $HOSTS_DIR"
  ;;
stop)
  for p in ftp rest sshd; do [ -f "$HOSTS_DIR/$p.pid" ] && kill "$(cat "$HOSTS_DIR/$p.pid")" 2>/dev/null; rm -f "$HOSTS_DIR/$p.pid"; done
  true
  ;;
*) echo "usage: $0 start|stop" >&2; exit 2 ;;
esac
