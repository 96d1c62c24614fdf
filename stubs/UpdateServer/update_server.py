#!/usr/bin/env python3
# Stand-in for the maker's update site, written from its callers (ExecutionManager2013 MainForm.13.vb
# checkLatestVersion and DownloaderForm). It serves the files of a folder on 127.0.0.1:8790, the
# host and port of the URL_ messages in ExecutionManager2013.Data Message.resx: version.txt (the latest version as
# "a.b.c.d", read by WebClient.DownloadString) and update.exe (the file DownloaderForm saves and
# the program then starts). Usage: python3 update_server.py FOLDER [PORT]
import functools, http.server, sys

port = int(sys.argv[2]) if len(sys.argv) > 2 else 8790
handler = functools.partial(http.server.SimpleHTTPRequestHandler, directory=sys.argv[1])
http.server.ThreadingHTTPServer(("127.0.0.1", port), handler).serve_forever()
