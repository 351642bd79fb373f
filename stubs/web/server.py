#!/usr/bin/env python3
"""Stand-in for the web servers that the add-in (002_SolbeNix) reads over http:
- the search server that SearchForm queries (GET .../solr/select/?q=...&fq=...&rows=..&fl=..&sort=..),
  answered from the layer index layers.csv in its XML form;
- the update page that frmLogin reads (/geowebUpdates.html), served from a file.
The add-in's process reaches it through the http_proxy setting, so requests come with absolute URLs;
they are answered by path whatever the host. Settings (environment): WEB_PORT (default 8642),
WEB_UPDATE_PAGE (the update page's file, default geowebUpdates.html beside this file).
"""
import csv
import math
import os
import re
import sys
import time
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, urlsplit
from xml.sax.saxutils import escape, quoteattr

HERE = os.path.dirname(os.path.abspath(__file__))
TEXT_FIELDS = ("LayerId", "LayerDisplayName", "DataType", "ThemeKeywords", "PlaceKeywords",
               "Publisher", "Originator", "Institution")
NUM_FIELDS = ("MinX", "MaxX", "MinY", "MaxY", "CenterX", "CenterY", "HalfWidth", "HalfHeight", "Area")


def load_index(path):
    with open(path, newline="") as f:
        docs = list(csv.DictReader(line for line in f if not line.startswith("#")))
    for doc in docs:
        for name in NUM_FIELDS:
            doc[name] = float(doc[name])
    return docs


def words(text):
    return re.findall(r"\w+", str(text).lower())


class QueryError(Exception):
    pass


# Queries: score(doc) gives the document's score, or None when it doesn't match.

class Term:
    """field:word or field:"some words": the words appear in a row among the field's words.
    With no field the term is searched in every text field (the default field)."""

    def __init__(self, field, text, boost=1.0):
        if field is not None and field not in TEXT_FIELDS + NUM_FIELDS:
            raise QueryError("undefined field " + field)
        self.fields = (field,) if field else TEXT_FIELDS
        self.words, self.boost = words(text), boost

    def score(self, doc):
        n = len(self.words)
        for field in self.fields:
            w = words(doc[field])
            if any(w[i:i + n] == self.words for i in range(len(w) - n + 1)):
                return self.boost
        return None


class Function:
    """_val_:"f(...)": matches every document; its score is the function's value."""

    def __init__(self, text, boost=1.0):
        self.fn, self.boost = parse_function(text), boost

    def score(self, doc):
        return self.fn(doc) * self.boost


class FRange:
    """{!frange l=.. u=.. incl=.. incu=..}f(...): documents whose function value lies in the range."""

    def __init__(self, text, params):
        self.fn = parse_function(text)
        self.low = float(params["l"]) if "l" in params else None
        self.high = float(params["u"]) if "u" in params else None
        self.incl = params.get("incl", "true") == "true"
        self.incu = params.get("incu", "true") == "true"
        self.boost = 1.0

    def score(self, doc):
        v = self.fn(doc)
        if self.low is not None and (v < self.low or (v == self.low and not self.incl)):
            return None
        if self.high is not None and (v > self.high or (v == self.high and not self.incu)):
            return None
        return self.boost


class Boolean:
    """Clauses that MUST, SHOULD or MUST_NOT match. With no MUST clause one SHOULD clause must match;
    the score is the sum of the matching clauses' scores."""

    def __init__(self, clauses):
        self.clauses, self.boost = clauses, 1.0

    def score(self, doc):
        total, matched = 0.0, False
        for occur, query in self.clauses:
            s = query.score(doc)
            if occur == "MUST_NOT":
                if s is not None:
                    return None
            elif s is not None:
                total, matched = total + s, True
            elif occur == "MUST":
                return None
        if not matched:
            return None
        return total * self.boost


TOKEN = re.compile(r'\s*(?:([()])|"([^"]*)"|\^([0-9.]+)|([^\s()"^:]+)(:?))')


def tokenize(text):
    tokens, pos = [], 0
    text = text.rstrip()
    while pos < len(text):
        m = TOKEN.match(text, pos)
        if not m or m.end() == pos:
            raise QueryError("Cannot parse '%s' at %d" % (text, pos))
        paren, phrase, boost, word, colon = m.groups()
        if paren:
            tokens.append((paren, None))
        elif phrase is not None:
            tokens.append(("term", phrase))
        elif boost:
            tokens.append(("boost", float(boost)))
        elif colon:
            tokens.append(("field", word))
        elif word in ("AND", "OR", "NOT"):
            tokens.append((word, None))
        else:
            tokens.append(("term", word))
        pos = m.end()
    return tokens


def parse_query(text):
    """The standard query language, with OR as the default operator: field:term, field:"phrase",
    field:(...), ^boost, AND, OR, NOT, parentheses, and _val_:"function"."""
    tokens = tokenize(text)
    query, pos = parse_clauses(tokens, 0, None)
    if pos < len(tokens):
        raise QueryError("Cannot parse '%s': unbalanced ')'" % text)
    return query


def parse_clauses(tokens, pos, field):
    clauses = []
    while pos < len(tokens) and tokens[pos][0] != ")":
        conj = mod = None
        if tokens[pos][0] in ("AND", "OR"):
            conj, pos = tokens[pos][0], pos + 1
        if pos < len(tokens) and tokens[pos][0] == "NOT":
            mod, pos = "NOT", pos + 1
        query, pos = parse_clause(tokens, pos, field)
        # A clause introduced by AND makes the one before it required too; OR leaves it as it is.
        if clauses and conj == "AND" and clauses[-1][0] != "MUST_NOT":
            clauses[-1][0] = "MUST"
        if query is not None:
            occur = "MUST_NOT" if mod else "MUST" if conj == "AND" else "SHOULD"
            clauses.append([occur, query])
    return Boolean(clauses), pos


def parse_clause(tokens, pos, field):
    kind = tokens[pos][0] if pos < len(tokens) else None
    if kind == "field":
        field, pos = tokens[pos][1], pos + 1
        kind = tokens[pos][0] if pos < len(tokens) else None
    if kind == "(":
        query, pos = parse_clauses(tokens, pos + 1, field)
        if pos >= len(tokens):
            raise QueryError("Cannot parse: missing ')'")
    elif kind == "term":
        text = tokens[pos][1]
        query = Function(text) if field == "_val_" else Term(field, text)
        if isinstance(query, Term) and not query.words:
            query = None
    else:
        raise QueryError("Cannot parse: unexpected %s" % (kind or "end of query"))
    pos += 1
    if pos < len(tokens) and tokens[pos][0] == "boost":
        if query is not None:
            query.boost *= tokens[pos][1]
        pos += 1
    return query, pos


def _map(x, low, high, target, *default):
    return target if low <= x <= high else (default[0] if default else x)


def _recip(x, m, a, b):
    d = m * x + b
    return a / d if d else math.copysign(math.inf, a)


FUNCTIONS = {  # name: (least and most arguments, value)
    "product": (2, 99, lambda *a: math.prod(a)),
    "sum": (2, 99, lambda *a: math.fsum(a)),
    "sub": (2, 2, lambda a, b: a - b),
    "abs": (1, 1, abs),
    "map": (4, 5, _map),
    "recip": (4, 4, _recip),
}
FUNC_TOKEN = re.compile(r"\s*([A-Za-z_]\w*|[-+]?(?:\d+\.?\d*|\.\d+)(?:[eE][-+]?\d+)?|[(),])")


def parse_function(text):
    """Numbers, numeric field names and the FUNCTIONS; gives a function of the document."""
    tokens, pos = [], 0
    while text[pos:].strip():
        m = FUNC_TOKEN.match(text, pos)
        if not m:
            raise QueryError("Cannot parse function '%s' at %d" % (text, pos))
        tokens.append(m.group(1))
        pos = m.end()
    fn, end = parse_value(tokens, 0, text)
    if end != len(tokens):
        raise QueryError("Unexpected text after function: " + text)
    return fn


def parse_value(tokens, pos, text):
    if pos >= len(tokens):
        raise QueryError("Function ends early: " + text)
    tok = tokens[pos]
    if pos + 1 < len(tokens) and tokens[pos + 1] == "(":
        if tok not in FUNCTIONS:
            raise QueryError("Unknown function " + tok)
        args, pos = [], pos + 2
        while True:
            arg, pos = parse_value(tokens, pos, text)
            args.append(arg)
            if pos < len(tokens) and tokens[pos] == ",":
                pos += 1
            elif pos < len(tokens) and tokens[pos] == ")":
                break
            else:
                raise QueryError("Expected ',' or ')' in " + text)
        least, most, value = FUNCTIONS[tok]
        if not least <= len(args) <= most:
            raise QueryError("%s takes %d to %d arguments: %s" % (tok, least, most, text))
        return (lambda doc: value(*[a(doc) for a in args])), pos + 1
    if re.match(r"[A-Za-z_]", tok):
        if tok not in NUM_FIELDS:
            raise QueryError("undefined or non-numeric field " + tok)
        return (lambda doc: doc[tok]), pos + 1
    if tok in "(),":
        raise QueryError("Unexpected '%s' in %s" % (tok, text))
    number = float(tok)
    return (lambda doc: number), pos + 1


LOCAL_PARAMS = re.compile(r"\s*\{!(\w+)([^}]*)\}(.*)", re.S)


def make_query(text):
    m = LOCAL_PARAMS.match(text)
    if not m:
        return parse_query(text)
    kind, params, body = m.group(1), dict(re.findall(r"(\w+)=(\S+)", m.group(2))), m.group(3)
    if kind == "frange":
        return FRange(body, params)
    if kind == "func":
        return Function(body)
    if kind == "lucene":
        return parse_query(body)
    raise QueryError("Unknown query parser '%s'" % kind)


def search(docs, params):
    """Documents matching q and every fq, sorted, cut to start/rows; gives (numFound, hits, start)."""
    q = params.get("q", [""])[0]
    query = make_query(q) if q.strip() else None  # no query matches nothing
    filters = [make_query(f) for f in params.get("fq", []) if f.strip()]
    hits = []
    for doc in docs if query else ():
        s = query.score(doc)
        if s is not None and all(f.score(doc) is not None for f in filters):
            hits.append((s, doc))
    for spec in reversed([s for s in params.get("sort", ["score desc"])[0].split(",") if s.strip()]):
        name, _, order = spec.strip().partition(" ")
        if name != "score" and name not in TEXT_FIELDS + NUM_FIELDS:
            raise QueryError("Can't sort on undefined field: " + name)
        hits.sort(key=lambda h: h[0] if name == "score" else h[1][name],
                  reverse=order.strip().lower() == "desc")
    start = int(params.get("start", ["0"])[0])
    rows = int(params.get("rows", ["10"])[0])
    return len(hits), hits[start:start + rows], start


def response_xml(num_found, hits, start, fl, qtime):
    names = [n for n in re.split(r"[,\s]+", fl) if n]
    fields = [n for n in TEXT_FIELDS + NUM_FIELDS if n in names or "*" in names]
    if "*" not in names:
        fields.sort(key=names.index)
    out = ['<?xml version="1.0" encoding="UTF-8"?>\n<response>\n<lst name="responseHeader">'
           '<int name="status">0</int><int name="QTime">%d</int></lst>' % qtime]
    max_score = ' maxScore="%r"' % hits[0][0] if hits and "score" in names else ""
    out.append('<result name="response" numFound="%d" start="%d"%s>' % (num_found, start, max_score))
    for score, doc in hits:
        out.append("<doc>")
        for name in fields:
            tag = "double" if name in NUM_FIELDS else "str"
            out.append("<%s name=%s>%s</%s>" % (tag, quoteattr(name), escape(str(doc[name])), tag))
        if "score" in names:
            out.append('<float name="score">%r</float>' % score)
        out.append("</doc>")
    out.append("</result>\n</response>\n")
    return "".join(out)


def error_xml(message, code):
    return ('<?xml version="1.0" encoding="UTF-8"?>\n<response>\n<lst name="responseHeader">'
            '<int name="status">%d</int><int name="QTime">0</int></lst>\n<lst name="error">'
            '<str name="msg">%s</str><int name="code">%d</int></lst>\n</response>\n'
            % (code, escape(message), code))


class Handler(BaseHTTPRequestHandler):
    protocol_version = "HTTP/1.1"
    docs = []

    def do_GET(self):
        url = urlsplit(self.path)  # absolute when it comes as a proxy request
        if url.path in ("/solr/select", "/solr/select/"):
            began = time.time()
            params = parse_qs(url.query, keep_blank_values=True)
            try:
                num_found, hits, start = search(self.docs, params)
            except (QueryError, ValueError) as e:
                return self.answer(400, error_xml(str(e), 400), "application/xml; charset=UTF-8")
            body = response_xml(num_found, hits, start, params.get("fl", ["*"])[0],
                                int((time.time() - began) * 1000))
            return self.answer(200, body, "application/xml; charset=UTF-8")
        if url.path == "/geowebUpdates.html":
            page = os.environ.get("WEB_UPDATE_PAGE") or os.path.join(HERE, "geowebUpdates.html")
            if os.path.isfile(page):
                with open(page) as f:
                    return self.answer(200, f.read(), "text/html; charset=UTF-8")
        self.answer(404, "Not Found\n", "text/plain")

    def answer(self, code, body, content_type):
        data = body.encode("utf-8")
        self.send_response(code)
        self.send_header("Content-Type", content_type)
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)


def main():
    Handler.docs = load_index(os.path.join(HERE, "layers.csv"))
    port = int(os.environ.get("WEB_PORT") or 8642)
    server = ThreadingHTTPServer(("127.0.0.1", port), Handler)
    print("web stand-in on 127.0.0.1:%d" % port, file=sys.stderr, flush=True)
    server.serve_forever()


if __name__ == "__main__":
    main()
