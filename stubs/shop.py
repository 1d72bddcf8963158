#!/usr/bin/env python3
"""Stand-in for the shop's XML web service (xml.amazon.com and xml-eu.amazon.com, /onca/xml3),
which is gone. It runs as the program's HTTP proxy, so the program keeps its own addresses:

    python3 stubs/shop.py [PORT]      # then start the program with http_proxy=http://127.0.0.1:PORT

/onca/xml3 answers a KeywordSearch from catalog.xml beside this file: the Details records whose
Catalog fits the requested mode and whose name, artist or author holds every keyword (ignoring
case), 10 to a page, with TotalResults and TotalPages, or an ErrorMsg when nothing matches.
Cover addresses (images.amazon.com) get blank placeholders from covers/: THUMBZZZ small, MZZZZZZZ
medium, LZZZZZZZ large; any other image address gets a 1x1 image, the shop's sign for no cover.
"""
import os
import sys
import xml.etree.ElementTree as ET
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import urlsplit, parse_qs
from xml.sax.saxutils import escape

HERE = os.path.dirname(os.path.abspath(__file__))
PAGE_SIZE = 10

# The modes the program sends for each provider, by the Catalog value of the records they ask for.
MODES = {
    'Music': ['pop-music-de', 'music', 'music-jp'],
    'Classical': ['classical-de', 'classical', 'classical-jp'],
    'DVD': ['dvd-de', 'dvd-uk', 'dvd', 'dvd-jp'],
    'Video': ['vhs-de', 'vhs-uk', 'vhs', 'vhs-jp'],
    'Book': ['books-de', 'books-uk', 'books', 'books-jp'],
}
CATALOG_OF_MODE = {mode: catalog for catalog, modes in MODES.items() for mode in modes}
COVERS = {'THUMBZZZ': 'small.jpg', 'MZZZZZZZ': 'medium.jpg', 'LZZZZZZZ': 'large.jpg'}

RECORDS = ET.parse(os.path.join(HERE, 'catalog.xml')).getroot().findall('Details')


def matches(record, catalog, keywords):
    if record.findtext('Catalog') != catalog:
        return False
    text = ' '.join([record.findtext('ProductName', '')] +
                    [e.text or '' for e in record.findall('Artists/Artist') + record.findall('Authors/Author')]).lower()
    return all(word in text for word in keywords)


def search(query):
    keywords = ' '.join(query.get('KeywordSearch', [''])).lower().split()
    catalog = CATALOG_OF_MODE.get(query.get('mode', [''])[0])
    page = int(query.get('page', ['1'])[0] or 1)
    found = [r for r in RECORDS if keywords and matches(r, catalog, keywords)]
    pages = (len(found) + PAGE_SIZE - 1) // PAGE_SIZE
    if not found or not 1 <= page <= pages:
        body = '<ErrorMsg>There are no exact matches for the search.</ErrorMsg>'
    else:
        body = '<TotalResults>%d</TotalResults><TotalPages>%d</TotalPages>' % (len(found), pages) + ''.join(
            ET.tostring(r, encoding='unicode') for r in found[(page - 1) * PAGE_SIZE:page * PAGE_SIZE])
    return '<?xml version="1.0" encoding="UTF-8"?>\n<ProductInfo>%s</ProductInfo>\n' % body


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        url = urlsplit(self.path)
        if url.path == '/onca/xml3':
            self.reply(200, 'text/xml', search(parse_qs(url.query)).encode('utf-8'))
        elif url.hostname == 'images.amazon.com':
            name = next((f for code, f in COVERS.items() if code in url.path), 'none.gif')
            with open(os.path.join(HERE, 'covers', name), 'rb') as f:
                self.reply(200, 'image/gif' if name.endswith('.gif') else 'image/jpeg', f.read())
        else:
            self.reply(404, 'text/plain', escape('no such address: ' + self.path).encode('utf-8'))

    def reply(self, status, kind, data):
        self.send_response(status)
        self.send_header('Content-Type', kind)
        self.send_header('Content-Length', str(len(data)))
        self.end_headers()
        self.wfile.write(data)


if __name__ == '__main__':
    port = int(sys.argv[1]) if len(sys.argv) > 1 else 8080
    ThreadingHTTPServer(('127.0.0.1', port), Handler).serve_forever()
