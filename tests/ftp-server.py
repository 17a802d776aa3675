"""Local FTP server for the libLicenseFTP tests and example (Debian's python3-pyftpdlib).

Usage: /usr/bin/python3 tests/ftp-server.py ROOT_DIR [PORT]   (user tester, password secret)
Sessions start in binary mode, as the SIZE command needs it and .NET's FtpWebRequest sends TYPE
only before transfers.
"""
import sys
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer


class BinaryHandler(FTPHandler):
    def __init__(self, *args, **kwargs):
        super().__init__(*args, **kwargs)
        self._current_type = 'i'


authorizer = DummyAuthorizer()
authorizer.add_user('tester', 'secret', sys.argv[1], perm='elradfmw')
BinaryHandler.authorizer = authorizer
FTPServer(('127.0.0.1', int(sys.argv[2]) if len(sys.argv) > 2 else 2121), BinaryHandler).serve_forever()
