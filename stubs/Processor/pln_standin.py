#!/usr/bin/env python3
"""Stands in for the panel processor's PLN port (TCP 5000), as the program's calls in modGeneral.vb
and frmProcessorUpload.vb use it: each connection is greeted with "{PLN} {<connection id>}"; each
line received is appended to the record file; an MM_DATA_REQUEST for a key given on the command
line is answered with that value. Writes are only recorded.
usage: pln_standin.py PORT RECORDFILE [KEY=VALUE ...]"""
import re, socketserver, sys, threading

port, record, values = int(sys.argv[1]), sys.argv[2], dict(a.split("=", 1) for a in sys.argv[3:])
lock, ids = threading.Lock(), iter(range(1, 1 << 30))


class Connection(socketserver.StreamRequestHandler):
    def handle(self):
        cid = str(next(ids))
        self.wfile.write(("{PLN} {" + cid + "}\n").encode())
        for raw in self.rfile:
            line = raw.decode("utf-8", "replace").rstrip("\n")
            with lock, open(record, "a") as f:
                f.write(line + "\n")
            asked = re.search(r'"type":\s*"MM_DATA_REQUEST",\s*"key":\s*"([^"]*)"', line)
            if asked and asked.group(1) in values:
                key = asked.group(1)
                self.wfile.write(('{PLN} {' + cid + '} {2} {{"msg": {"type": "MM_DATA", "key": "' + key +
                                  '", "value_type": "VAL_STRING", "value":"' + values[key] + '","tv_sec": 0}}}\n').encode())


socketserver.ThreadingTCPServer.allow_reuse_address = True
socketserver.ThreadingTCPServer.daemon_threads = True
socketserver.ThreadingTCPServer(("127.0.0.1", port), Connection).serve_forever()
