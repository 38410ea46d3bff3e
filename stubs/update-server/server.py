# Stand-in for the program's download server (downloads.example); it is not the real server.
# A static HTTPS file server for the files of FOLDER on 127.0.0.1:443, with the certificate that
# ./setup made for downloads.example. Usage: python3 stubs/update-server/server.py FOLDER
import functools, http.server, ssl, sys

handler = functools.partial(http.server.SimpleHTTPRequestHandler, directory=sys.argv[1])
server = http.server.ThreadingHTTPServer(("127.0.0.1", 443), handler)
context = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
context.load_cert_chain("/etc/ssl/private/downloads.example.pem")
server.socket = context.wrap_socket(server.socket, server_side=True)
server.serve_forever()
