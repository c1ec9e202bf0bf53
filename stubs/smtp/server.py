# STAND-IN for the mail servers that Help > Feedback and Help > Report A Bug send to. It receives
# mail over SMTP with STARTTLS, asks for no login, and keeps each mail as a .eml file in the folder
# given as its first argument. start.sh runs it; the SMTP work is aiosmtpd's.
import asyncio
import os
import ssl
import sys
import time

from aiosmtpd.controller import Controller


class KeepMail:
    def __init__(self, folder):
        self.folder = folder

    async def handle_DATA(self, server, session, envelope):
        name = '%d-%d.eml' % (time.time() * 1000, os.getpid())
        with open(os.path.join(self.folder, name), 'wb') as mail:
            mail.write(envelope.original_content)
        return '250 Message accepted'


def main():
    folder, cert, key, port = sys.argv[1], sys.argv[2], sys.argv[3], int(sys.argv[4])
    os.makedirs(folder, exist_ok=True)
    context = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
    context.load_cert_chain(cert, key)
    # Mono's TLS offers older protocol versions and signature algorithms than OpenSSL now allows
    # by default.
    context.minimum_version = ssl.TLSVersion.MINIMUM_SUPPORTED
    context.set_ciphers('DEFAULT:@SECLEVEL=0')
    # No AUTH is offered, so the client sends its placeholder credentials nowhere.
    controller = Controller(KeepMail(folder), hostname='127.0.0.1', port=port, tls_context=context,
                            auth_exclude_mechanism=['LOGIN', 'PLAIN'])
    controller.start()
    asyncio.get_event_loop().run_forever()


if __name__ == '__main__':
    main()
