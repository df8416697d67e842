#!/usr/bin/env python3
"""Stand-in for the carrier's web service, written for this project (the real server can't be had).
It answers what 005 PHPWebService ({HOST}/glsconnect/*.php, {HOST}/glsconnect/update/...) and JS_WSC
({HOST}/public/service.php) send, from the files of its state folder.
Usage: python3 webservice.py [port (8089)] [state folder (/tmp/brirodor-webservice)]
The seed files of data/ beside this script are copied into the state folder where missing there.
State files: received/ (uploaded data files), parcels.txt, ranges.txt, clients.txt, cod.txt,
pickups.txt, newsletters.txt; update/<live|test|beta>/ holds the files the update download serves
(update.xml: one element per file, named as the file, with its Version). Seed lists: holidays_, adr_,
dropoff_<CC>.xml (the program's cache files), tours_<CC>.json (cities), locations_<CC>.json (masterdata).
Basic auth is accepted and ignored."""
import gzip, io, json, os, re, shutil, sys, threading, time, zipfile
import xml.etree.ElementTree as ET
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, unquote

PORT = int(sys.argv[1]) if len(sys.argv) > 1 else 8089
STATE = sys.argv[2] if len(sys.argv) > 2 else '/tmp/brirodor-webservice'
SEED = os.path.join(os.path.dirname(os.path.abspath(__file__)), 'data')
FIRST_PNR, RANGE_SIZE = 2000000001, 1000
lock = threading.Lock()


def fpath(*p):
    return os.path.join(STATE, *p)


def read(name):
    try:
        with open(fpath(name), encoding='utf-8-sig') as f:
            return f.read()
    except FileNotFoundError:
        return ''


def rows(name):
    return [l.split('|') for l in read(name).splitlines() if l.strip() and not l.startswith('#')]


def append(name, line):
    with open(fpath(name), 'a', encoding='utf-8') as f:
        f.write(line + '\n')


def stamp():
    return time.strftime('%Y.%m.%d-%H:%M:%S')


def num(s):
    return (s or '').strip().lstrip('0')


# --- parcel data (sendData*.php): zip, gzip or plain DTU XML; remembers the parcels in it
def dtu_docs(data):
    if zipfile.is_zipfile(io.BytesIO(data)):
        with zipfile.ZipFile(io.BytesIO(data)) as z:
            return [z.read(n) for n in z.namelist() if not n.endswith('/')]
    return [gzip.decompress(data) if data[:2] == b'\x1f\x8b' else data]


def receive(name, data, emergency):
    try:
        roots = [ET.fromstring(d) for d in dtu_docs(data)]
    except Exception:
        return '0'
    if not roots or any(r.tag != 'DTU' for r in roots):
        return '0'
    os.makedirs(fpath('received'), exist_ok=True)
    stored = '%05d_%s' % (len(os.listdir(fpath('received'))) + 1, os.path.basename(name))
    with open(fpath('received', stored), 'wb') as f:
        f.write(data)
    for root in roots:
        for sh in root.iter('Shipment'):
            ids = [e.text for e in sh.iter('long')] + [p.get('PclID') for p in sh.iter('Parcel')]
            for pcl in dict.fromkeys(i for i in ids if i):
                append('parcels.txt', '|'.join([num(pcl), sh.get('SenderID', ''), stamp(), stored, emergency]))
    return '1'


def upload_file(handler, body):
    boundary = re.search(r'boundary="?([^";]+)', handler.headers.get('Content-Type', '')).group(1).encode()
    for part in body.split(b'--' + boundary)[1:-1]:
        head, _, data = part.partition(b'\r\n\r\n')
        m = re.search(rb'filename="([^"]*)"', head)
        if m:
            return m.group(1).decode('utf-8', 'replace'), data[:-2]
    return 'file', b''


# --- statuses: every received parcel is at "01" (data received) from its arrival
def statuses(f):
    got = {r[0]: r for r in rows('parcels.txt')}
    lines = ['%s|0|01|%s|Parcel data received|0' % (p, got[num(p)][2])
             for p in f.get('pclids', '').split(',') if num(p) in got]
    return '\n'.join(lines)


# --- clients: clients.txt "clientnr|name|nat|icountries|b2c|pds"; a sender given a range is added;
# a locked (nat 0) or unknown client answers "id:0"
def clients():
    return {num(r[0]): r for r in rows('clients.txt')}


def check_clients(f):
    known = clients()
    out = []
    for cid in f.get('senderids', '').split('|'):
        c = known.get(num(cid))
        if num(cid):
            out.append('%s:%s:%s' % (num(cid), c[2], c[3]) if c and c[2] != '0' else '%s:0' % num(cid))
    return '|'.join(out)


# --- cached lists (holidays, ADR, drop-off points): "1" when the client's copy is up to date
def cached(kind, f):
    text = read('%s_%s.xml' % (kind, f.get('ctrcode', '').upper()))
    if not text:
        return ''
    upd = re.sub(r'\D', '', ET.fromstring(text).findtext('Updated', ''))[:14]
    return '1' if f.get('updated', '') >= upd else text


# --- public/service.php (JS_WSC): DTO_Response {status, errorcode, errordesc, data}
def service(f):
    ctr, mod, act = f.get('ctrcode', '').upper(), f.get('module'), f.get('action')
    req = json.loads(f.get('data') or '{}')
    if (mod, act) == ('parcelNumberRanges', 'requestPNRange'):
        sid = int(req['senderid'])
        last = [int(r[3]) for r in rows('ranges.txt')]
        fr = max(last) + 1 if last else FIRST_PNR
        append('ranges.txt', '|'.join(map(str, [sid, int(bool(req.get('isexport'))), fr, fr + RANGE_SIZE - 1, stamp()])))
        c = clients().get(num(str(sid)))
        if not c:
            c = [str(sid), '', '1', '', '0', '0']
            append('clients.txt', '|'.join(c))
        return ok({'fromnr': fr, 'tonr': fr + RANGE_SIZE - 1, 'senderid': sid, 'matchcode': c[1],
                   'b2c': int(c[4] or 0), 'pds': int(c[5] or 0)})
    if (mod, act) == ('codChangeRequest', 'modifyCOD'):
        # Only for a parcel whose data the service received.
        if num(str(req.get('pclid'))) not in {r[0] for r in rows('parcels.txt')}:
            return {'status': False, 'errorcode': 3, 'errordesc': 'No data received for parcel %s' % req.get('pclid'), 'data': None}
        append('cod.txt', json.dumps(dict(req, ctrcode=ctr, time=stamp())))
        return ok(None)
    if (mod, act) == ('cities', 'getToursDB'):
        text = read('tours_%s.json' % ctr)
        if not text:
            return {'status': False, 'errorcode': 2, 'errordesc': 'No tours data for ' + ctr, 'data': None}
        tours = json.loads(text)
        return ok(None if (req.get('lastupdate') or '') >= tours['lastupdate'] else tours)
    if (mod, act) == ('masterdata', 'getLocationsCompressed'):
        # locations_<CC>.json {"lastupdate": ms, "data": [Location]}; Data is the gzipped JSON, dates \/Date(ms)\/
        text = read('locations_%s.json' % (req.get('CountryIsoCode') or ctr).upper())
        if not text:
            return {'status': False, 'errorcode': 2, 'errordesc': 'No locations for ' + ctr, 'data': None}
        locs = json.loads(text)
        changed = int(re.search(r'-?\d+', req.get('LastUpdateTime') or '0').group()) < locs['lastupdate']
        return ok({'IsChanged': changed, 'LastUpdateTime': '/Date(%d)/' % locs['lastupdate'],
                   'Data': list(gzip.compress(json.dumps(locs['data']).encode())) if changed else None})
    return {'status': False, 'errorcode': 1, 'errordesc': 'Unknown module or action', 'data': None}


def ok(data):
    return {'status': True, 'errorcode': 0, 'errordesc': '', 'data': data}


def newsletter_get(f):
    mail = f.get('emailaddress', '').lower()
    last = [r for r in rows('newsletters.txt') if r[0] == mail]
    return last[-1][1] if last else '0'


def newsletter_set(f):
    append('newsletters.txt', '|'.join([f.get('emailaddress', '').lower(), f.get('hasagreed', '0'),
                                        f.get('senderids', ''), f.get('ctrcode', ''), stamp()]))
    return '1'


def pickup(f):
    if not (f.get('clientnr') and f.get('pdate')):
        return '0'
    append('pickups.txt', json.dumps(dict(f, time=stamp())))
    return '1'


# name -> (handler, gzip reply)
FORMS = {
    'testReq.php': (lambda f: '1', False),
    'checkClients.php': (check_clients, True),
    'getStatuses.php': (statuses, True),
    'reqPickup_1.php': (pickup, False),
    'checkToursDataSource.php': (lambda f: read('tours_source.txt').strip(), False),
    'getDropoffPoints_Gold.php': (lambda f: cached('dropoff', f), True),
    'getADRList.php': (lambda f: cached('adr', f), True),
    'getHolidays.php': (lambda f: cached('holidays', f), True),
    'setNewslettersConf.php': (newsletter_set, False),
    'getNewslettersConf.php': (newsletter_get, False),
}
UPLOADS = {'sendData.php': '', 'sendData_xml.php': '', 'sendData_xml_emergency.php': 'emergency'}


class Handler(BaseHTTPRequestHandler):
    protocol_version = 'HTTP/1.1'

    def reply(self, data, code=200):
        self.send_response(code)
        self.send_header('Content-Type', 'application/octet-stream' if code == 200 else 'text/plain')
        self.send_header('Content-Length', str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def do_GET(self):
        m = re.match(r'/glsconnect/update/(live|test|beta)/(.+)$', self.path.split('?')[0])
        p = m and fpath('update', m.group(1), unquote(m.group(2)))
        if p and not os.path.isfile(p) and p.endswith('.gz'):
            p = p[:-3]
        if not p:
            return self.reply(b'not found', 404)
        if not os.path.isfile(p):  # an empty download is how DownloadUpdateFile learns of no file
            return self.reply(b'')
        with open(p, 'rb') as f:
            data = f.read()
        self.reply(data if data[:2] == b'\x1f\x8b' else gzip.compress(data))

    def do_POST(self):
        body = self.rfile.read(int(self.headers.get('Content-Length') or 0))
        path = self.path.split('?')[0]
        name = path.rsplit('/', 1)[-1]
        with lock:
            if path.startswith('/glsconnect/') and name in UPLOADS:
                return self.reply(receive(*upload_file(self, body), UPLOADS[name]).encode())
            f = {k: v[0] for k, v in parse_qs(body.decode('utf-8'), keep_blank_values=True).items()}
            if path == '/public/service.php':
                out = json.dumps(service(f)).replace('"/Date(', '"\\/Date(').replace(')/"', ')\\/"')
                return self.reply(gzip.compress(out.encode()))
            if path.startswith('/glsconnect/') and name in FORMS:
                fn, zipped = FORMS[name]
                out = fn(f).encode()
                return self.reply(gzip.compress(out) if zipped else out)
        self.reply(b'not found', 404)


def main():
    for d, _, files in os.walk(SEED):
        for n in files:
            dst = os.path.join(STATE, os.path.relpath(os.path.join(d, n), SEED))
            if not os.path.exists(dst):
                os.makedirs(os.path.dirname(dst), exist_ok=True)
                shutil.copy(os.path.join(d, n), dst)
    os.makedirs(STATE, exist_ok=True)
    print('carrier web service stand-in on http://127.0.0.1:%d, state in %s' % (PORT, STATE), flush=True)
    ThreadingHTTPServer(('127.0.0.1', PORT), Handler).serve_forever()


if __name__ == '__main__':
    main()
