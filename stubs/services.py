#!/usr/bin/env python3
"""STAND-IN for the two outside services of LorlaZo, which are not part of this repository:
the BIM modelling service (BIM export, Frm_ExportBIM -> LancerExportBIM) and the update service
(start-up check InitialiseAccesInternet, Frm_UpDate). The clients are in src/Mod_ServicesWeb.vb
and call MyConst.URLSERVICESWEB (default http://127.0.0.1:8765/).

  POST /bim?format=ifc|rvt  body = the beam JSON of GenereJSON. Returns, named in
        Content-Disposition, for ifc a minimal IFC2X3 file (the beam as an I-section extruded
        over L, the parameters received as a property set; no openings, no camber), for rvt a
        plain-text stand-in for a Revit family that lists the parameters (not a Revit file).
  GET  /update/versions     "PROGRAM = a.b.c", "PROFILES = year indice format", "STEELS = ..."
        (the database versions are read from the headers of the files served).
  GET  /update/files/NAME   the file NAME of the folder (AM_HRProfiles.bdb, AM_HRSteels.bdb).

Usage: python3 stubs/services.py [--port 8765] [--files src/Data] [--program 4.0.2]
Standard library only; listens on 127.0.0.1.
"""
import argparse
import json
import os
import re
import struct
import time
import uuid
from http.server import BaseHTTPRequestHandler, HTTPServer
from urllib.parse import urlparse, parse_qs

ROOT = os.path.dirname(os.path.dirname(os.path.abspath(__file__)))
B64 = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz_$"
FILES = {"PROFILES": "AM_HRProfiles.bdb", "STEELS": "AM_HRSteels.bdb"}


def guid():
    n = uuid.uuid4().int
    return "".join(B64[(n >> (6 * i)) & 63] for i in range(21, -1, -1))


def s(t):
    """STEP string; characters beyond ASCII as \\X2\\hhhh\\X0\\."""
    t = str(t).replace("\\", "\\\\").replace("'", "''")
    return "'" + "".join(c if ord(c) < 128 else "\\X2\\%04X\\X0\\" % ord(c) for c in t) + "'"


def r(x):
    """STEP real: always with a decimal point (6 -> 6., 1E-05 -> 1.E-05)."""
    t = "%.10G" % float(x)
    return t if "." in t else t.replace("E", ".E") if "E" in t else t + "."


def ifc(p, name):
    """IFC2X3: project, site, building, storey; one IfcBeam, an IfcIShapeProfileDef swept along
    the beam axis (global X), depth = first of h, hend, ht,l; top flange sizes if top/bot given."""
    def g(*keys):
        for k in keys:
            if p.get(k) is not None:
                return float(p[k])
        raise KeyError("no " + " / ".join(keys))

    h, bf, tf = g("h", "hend", "ht,l"), g("bf", "bf,top"), g("tf", "tf,top")
    tw, rc, L = g("tw", "tw,top"), g("rc", "rc,top"), g("L")
    e = []
    add = lambda t: e.append(t) or "#%d" % len(e)
    per, org = add("IFCPERSON($,$,'',$,$,$,$,$)"), add("IFCORGANIZATION($,'LorlaZo stub',$,$,$)")
    oh = add("IFCOWNERHISTORY(%s,%s,$,.ADDED.,$,$,$,%d)" % (
        add("IFCPERSONANDORGANIZATION(%s,%s,$)" % (per, org)),
        add("IFCAPPLICATION(%s,'0','services.py stand-in','stub')" % org), int(time.time())))
    o = add("IFCCARTESIANPOINT((0.,0.,0.))")
    ax = add("IFCAXIS2PLACEMENT3D(%s,$,$)" % o)
    ctx = add("IFCGEOMETRICREPRESENTATIONCONTEXT($,'Model',3,1.E-05,%s,$)" % ax)
    units = add("IFCUNITASSIGNMENT((%s))" % add("IFCSIUNIT(*,.LENGTHUNIT.,$,.METRE.)"))
    proj = add("IFCPROJECT('%s',%s,%s,$,$,$,$,(%s),%s)" % (guid(), oh, s(name), ctx, units))
    pl = add("IFCLOCALPLACEMENT($,%s)" % ax)
    site = add("IFCSITE('%s',%s,'Site',$,$,%s,$,$,.ELEMENT.,$,$,$,$,$)" % (guid(), oh, pl))
    bldg = add("IFCBUILDING('%s',%s,'Building',$,$,%s,$,$,.ELEMENT.,$,$,$)" % (guid(), oh, pl))
    st = add("IFCBUILDINGSTOREY('%s',%s,'Storey',$,$,%s,$,$,.ELEMENT.,0.)" % (guid(), oh, pl))
    for a, b in ((proj, site), (site, bldg), (bldg, st)):
        add("IFCRELAGGREGATES('%s',%s,$,$,%s,(%s))" % (guid(), oh, a, b))
    prof = add("IFCISHAPEPROFILEDEF(.AREA.,%s,%s,%s,%s,%s,%s,%s)" % (
        s(p.get("Profil") or p.get("Profiltop") or ""),
        add("IFCAXIS2PLACEMENT2D(%s,$)" % add("IFCCARTESIANPOINT((0.,0.))")), r(bf), r(h), r(tw), r(tf), r(rc)))
    solid = add("IFCEXTRUDEDAREASOLID(%s,%s,%s,%s)" % (prof, ax, add("IFCDIRECTION((0.,0.,1.))"), r(L)))
    shape = add("IFCPRODUCTDEFINITIONSHAPE($,$,(%s))" % add(
        "IFCSHAPEREPRESENTATION(%s,'Body','SweptSolid',(%s))" % (ctx, solid)))
    bpl = add("IFCLOCALPLACEMENT(%s,%s)" % (pl, add("IFCAXIS2PLACEMENT3D(%s,%s,%s)" % (
        o, add("IFCDIRECTION((1.,0.,0.))"), add("IFCDIRECTION((0.,1.,0.))")))))
    beam = add("IFCBEAM('%s',%s,%s,'beam type %s',$,%s,%s,$)" % (guid(), oh, s(name), p.get("Type"), bpl, shape))
    add("IFCRELCONTAINEDINSPATIALSTRUCTURE('%s',%s,$,$,(%s),%s)" % (guid(), oh, beam, st))
    props = []
    for k, v in p.items():
        if isinstance(v, bool):
            val = "IFCBOOLEAN(.%s.)" % ("T" if v else "F")
        elif isinstance(v, (int, float)):
            val = "IFCREAL(%s)" % r(v)
        elif v is None:
            val = "$"
        else:
            val = "IFCLABEL(%s)" % s(v if isinstance(v, str) else json.dumps(v))
        props.append(add("IFCPROPERTYSINGLEVALUE(%s,$,%s,$)" % (s(k), val)))
    pset = add("IFCPROPERTYSET('%s',%s,'LorlaZo_BIM',$,(%s))" % (guid(), oh, ",".join(props)))
    add("IFCRELDEFINESBYPROPERTIES('%s',%s,$,$,(%s),%s)" % (guid(), oh, beam, pset))
    head = ("ISO-10303-21;\nHEADER;\n/* Stand-in output of stubs/services.py, not of the BIM service */\n"
            "FILE_DESCRIPTION(('ViewDefinition [CoordinationView]'),'2;1');\n"
            "FILE_NAME(%s,'%s',(''),(''),'services.py','LorlaZo stub','');\n"
            "FILE_SCHEMA(('IFC2X3'));\nENDSEC;\nDATA;\n") % (s(name), time.strftime("%Y-%m-%dT%H:%M:%S"))
    body = "".join("#%d=%s;\n" % (i + 1, t) for i, t in enumerate(e))
    return head + body + "ENDSEC;\nEND-ISO-10303-21;\n"


def revit(p, name):
    lines = ["Stand-in for a Revit family made by stubs/services.py (plain text, not a Revit file)",
             "Family: %s" % name] + ["%s = %s" % (k, json.dumps(v)) for k, v in p.items()]
    return "\n".join(lines) + "\n"


class Handler(BaseHTTPRequestHandler):
    def reply(self, code, data, ctype="text/plain; charset=utf-8", fname=None):
        self.send_response(code)
        self.send_header("Content-Type", ctype)
        self.send_header("Content-Length", str(len(data)))
        if fname:
            self.send_header("Content-Disposition", 'attachment; filename="%s"' % fname)
        self.end_headers()
        self.wfile.write(data)

    def do_POST(self):
        url = urlparse(self.path)
        fmt = parse_qs(url.query).get("format", [""])[0]
        if url.path != "/bim" or fmt not in ("ifc", "rvt"):
            return self.reply(404, b"unknown request\n")
        try:
            p = json.loads(self.rfile.read(int(self.headers.get("Content-Length", 0))).decode("utf-8"))
            name = re.sub(r"[^A-Za-z0-9_.-]+", "_", str(p.get("Title") or "beam")).strip("._") or "beam"
            if fmt == "ifc":
                self.reply(200, ifc(p, name).encode("utf-8"), "application/x-step", name + ".ifc")
            else:
                self.reply(200, revit(p, name).encode("utf-8"), fname=name + "_revit.txt")
        except (ValueError, KeyError, TypeError) as ex:
            self.reply(400, ("cannot build the file: %r\n" % ex).encode("utf-8"))

    def do_GET(self):
        path = urlparse(self.path).path
        if path == "/update/versions":
            lines = ["PROGRAM = %s" % ARGS.program]
            for key, f in FILES.items():
                fp = os.path.join(ARGS.files, f)
                if os.path.exists(fp):
                    with open(fp, "rb") as fh:
                        lines.append("%s = %d %d %d" % ((key,) + struct.unpack("<ihh", fh.read(8))))
            return self.reply(200, ("\n".join(lines) + "\n").encode("ascii"))
        name = path[len("/update/files/"):] if path.startswith("/update/files/") else ""
        fp = os.path.join(ARGS.files, os.path.basename(name))
        if name and os.path.isfile(fp):
            with open(fp, "rb") as fh:
                return self.reply(200, fh.read(), "application/octet-stream", os.path.basename(name))
        self.reply(404, b"not found\n")


if __name__ == "__main__":
    ap = argparse.ArgumentParser(description=__doc__.split("\n")[0])
    ap.add_argument("--port", type=int, default=8765)
    ap.add_argument("--files", default=os.path.join(ROOT, "src", "Data"), help="folder of the databases served")
    ap.add_argument("--program", default="4.0.2", help="program version offered")
    ARGS = ap.parse_args()
    HTTPServer(("127.0.0.1", ARGS.port), Handler).serve_forever()
