#!/usr/bin/python3
"""Stand-in for the suite's FTP update server, which is the maker's: serves the folder given
as its argument, read-only, to the user and password the menu sends, on 127.0.0.1 port 21."""
import sys
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer

authorizer = DummyAuthorizer()
authorizer.add_user("FTP_USER_PLACEHOLDER", "FTP_PASSWORD_PLACEHOLDER", sys.argv[1], perm="elr")
FTPHandler.authorizer = authorizer
FTPServer(("127.0.0.1", 21), FTPHandler).serve_forever()
