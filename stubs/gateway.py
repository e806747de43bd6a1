#!/usr/bin/env python3
"""Stand-in for the SMS provider's gateway (the CGI named in BrirenoConstant), for trying and testing
the client on a machine with no access to the real service.

It keeps the accounts of gateway-data.json in memory and answers the commands that the client
library sends (CMD 1, 4, 5, 6, 10, 16, 17, 18, 30-34, 44, 45) from that state, changing it as a
gateway would: sends take credit and become orders, incoming SMS are read and deleted, senders are
added, authenticated with a PIN (written to this server's log instead of an SMS) and removed.
Errors carry the codes of BrirenoError. Run it through start-gateway.sh, which serves it over
https on port 443 under the gateway's host names.
"""
import datetime, hashlib, http.server, json, os, random, re, ssl, sys, threading, urllib.parse

PREFIX, SUFFIX = "<sms-gw-reply>\r\n", "\n</sms-gw-reply>\r\n\r\n"   # 16 and 20 characters
PATHS = ("/cgi/volasms_gw_plus2.php", "/cgi/sms_gw_plus2.php")
OK, NETWORK, CGI, CREDIT, AUTORESPONDER, AUTH, WRONG = "01", "10", "98", "97", "93", "99", "88"
LIMIT, NEEDS_PIN, PIN, EXISTS, BAD_SENDER, NOT_ALLOWED = "40", "41", "42", "45", "46", "47"


class GatewayError(Exception):
    pass


def md5(text):
    return hashlib.md5(text.encode("utf-8")).hexdigest().upper()


def raw(form, name):
    if name not in form:
        raise GatewayError(CGI)
    return form[name]


def text(escaped):
    """A value as the client escapes it: one %XX per Windows-1252 byte, in upper-case hex digits."""
    if re.search("%[0-9A-F]?[a-f]", escaped):
        raise GatewayError(CGI)
    return urllib.parse.unquote(escaped, "cp1252", "replace")


def field(form, name):
    return text(raw(form, name))


def number_sender(number):
    """A number sender as 00 + country + number; a national number is Italian."""
    return number if number.startswith("00") else "0039" + number


class Gateway:
    def __init__(self, data):
        self.accounts = data["accounts"]
        self.unreachable = data["unreachable"]
        self.orders = {}
        self.next_order = data["first_order_id"]
        self.lock = threading.Lock()

    def handle(self, form):
        with self.lock:
            try:
                user = self.login(form)
                command = getattr(self, "cmd_" + form.get("CMD", ""), None)
                if command is None:
                    raise GatewayError(CGI)
                data = command(user, form)
                return OK if data is None else data if data == PIN else OK + " " + data
            except GatewayError as error:
                return error.args[0]

    def login(self, form):
        for name, user in self.accounts.items():
            if md5(name) == form.get("UID") and md5(user["password"]) == form.get("PWD"):
                user["name"] = name
                return user
        raise GatewayError(AUTH)

    # credit and profile
    def cmd_1(self, user, form):
        return str(user["sms_credit"])

    def cmd_18(self, user, form):
        yes_no = lambda flag: "S" if flag else "N"
        names = lambda kind: ",".join(s for s, t in user["senders"].items() if t == kind)
        return "\t".join([
            user["profile"], str(user["sms_credit"]), str(user["mms_credit"]), user["office_licence"],
            names("P"), yes_no(user["user_notifications"]), yes_no(user["server_notifications"]),
            yes_no(user["abroad"]), ",".join(user["keys"]) or "null", names("V"),
            ",".join(user["disabled_senders"]), user["credit_expiry"], ",".join(user["senders"])])

    # sending and delivery status
    def cmd_44(self, user, form):
        test = form.get("TEST") == "1"
        messages = []
        for block in raw(form, "SENDDATA").split("\r\n"):
            if not block:
                continue
            parts = block.split("\t")
            if len(parts) != 5:
                raise GatewayError(WRONG)
            cid, sender, numbers, _, date = [text(part) for part in parts]
            numbers = [n for n in numbers.split(",") if n]
            usable = user["senders"].get(sender) in ("P", "A", "V")
            refused = [n for n in numbers if not usable or not self.deliverable(user, n)]
            messages.append((cid, [n for n in numbers if n not in refused], refused, date))
        cost = 0 if test else sum(len(m[1]) for m in messages)
        if cost > user["sms_credit"]:
            raise GatewayError(CREDIT)
        user["sms_credit"] -= cost
        replies = []
        for cid, numbers, refused, date in messages:
            order_id = "0"
            if numbers:
                order_id = str(self.next_order)
                self.next_order += 1
                self.orders[order_id] = {"user": user["name"], "numbers": numbers, "date": date,
                                         "test": test, "confirmed": False}
            replies.append(";".join([cid, order_id, ",".join(refused)]))
        return "\t".join(replies)

    def deliverable(self, user, number):
        digits = number[1:]
        return (number.startswith("+") and digits.isdigit() and 8 <= len(digits) <= 15
                and (user["abroad"] or number.startswith("+39")))

    def cmd_45(self, user, form):
        for order_id in raw(form, "ORDERID").split(";"):
            order = self.orders.get(order_id)
            if order_id and (order is None or order["user"] != user["name"]):
                raise GatewayError(WRONG)
            if order:
                order["confirmed"] = True
                order["confirmed_at"] = datetime.datetime.now()

    def cmd_10(self, user, form):
        lines = []
        for pair in raw(form, "QUERYDATA").split(";"):
            order_id, _, number = pair.partition(":")
            number = text(number)
            order = self.orders.get(order_id)
            states = []
            if order and order["user"] == user["name"]:
                for n in order["numbers"]:
                    if not number or n == number:
                        states.append(self.state(order, n))
            lines.append(order_id + "\t" + (";".join(states) or "NULL"))
        return "\r\n".join(lines)

    def state(self, order, number):
        """1 taken (test or not confirmed), 2 at the SMSC until its date, 3 delivered, 4 failed."""
        when = order.get("confirmed_at", datetime.datetime.now())
        stamp = when.strftime("%Y/%m/%d,%H:%M") + "," + number
        if order["test"] or not order["confirmed"]:
            return stamp + ",1"
        if order["date"] > datetime.datetime.now().strftime("%Y-%m-%d\t%H:%M"):
            return stamp + ",2"
        if number in self.unreachable:
            return stamp + ",4," + self.unreachable[number]
        return stamp + ",3"

    # receiving keys
    def key(self, user, form, required=True):
        """The KEY field, checked against the user's keys; the inbox commands may leave it out."""
        key = field(form, "KEY") if required or "KEY" in form else ""
        if key and key not in user["keys"]:
            raise GatewayError(AUTORESPONDER)
        return key

    def inbox(self, user, form):
        key = self.key(user, form, False)
        return [m for m in user["inbox"] if not key or m["key"] == key]

    def cmd_6(self, user, form):
        return str(len(self.inbox(user, form)))

    def cmd_4(self, user, form):
        messages = self.inbox(user, form)
        for m in messages:
            m["read"] = True
        return str(len(messages)) + " " + (chr(31).join(
            "\t".join([m["date"], m["time"], m["from"], m["key"], m["text"]]) for m in messages) or "NULL")

    def cmd_5(self, user, form):
        read = [id(m) for m in self.inbox(user, form) if m.get("read")]
        user["inbox"] = [m for m in user["inbox"] if id(m) not in read]

    def cmd_16(self, user, form):
        return user["keys"][self.key(user, form)] or "AUTORESPONDER DISABLED!"

    def cmd_17(self, user, form):
        key, reply = self.key(user, form), field(form, "AUTORESPONDER")
        if len(reply) > 160:
            raise GatewayError(AUTORESPONDER)
        user["keys"][key] = reply

    # senders
    def cmd_32(self, user, form):
        return ",".join(name + ":" + kind for name, kind in user["senders"].items())

    def check_new_sender(self, user, sender):
        if sender in user["senders"]:
            raise GatewayError(EXISTS)
        if sender.upper() in (s.upper() for s in user["disabled_senders"]):
            raise GatewayError(NOT_ALLOWED)
        if len(user["senders"]) >= user["max_senders"]:
            raise GatewayError(LIMIT)

    def cmd_30(self, user, form):
        sender = field(form, "SENDER")
        if sender.isdigit():
            raise GatewayError(NEEDS_PIN)
        if not 1 <= len(sender) <= 11 or not sender.replace(" ", "").isalnum():
            raise GatewayError(BAD_SENDER)
        self.check_new_sender(user, sender)
        user["senders"][sender] = "A"

    def cmd_34(self, user, form):
        sender = field(form, "SENDER")
        if not sender.isdigit() or len(sender) > 16:
            raise GatewayError(BAD_SENDER)
        sender = number_sender(sender)
        self.check_new_sender(user, sender)
        if sender in user["verified_numbers"]:
            user["senders"][sender] = "A"
            return None
        user["senders"][sender] = "T"
        user.setdefault("pins", {})[sender] = "%05d" % random.randrange(100000)
        print("PIN %s sent by SMS to %s for user %s" % (user["pins"][sender], sender, user["name"]), flush=True)
        return PIN

    def cmd_33(self, user, form):
        sender = number_sender(field(form, "SENDER"))
        if user["senders"].get(sender) != "T":
            raise GatewayError(WRONG)
        if field(form, "PINCODE") != user["pins"][sender]:
            raise GatewayError(PIN)
        user["senders"][sender] = "A"
        del user["pins"][sender]

    def cmd_31(self, user, form):
        sender = field(form, "SENDER")
        if sender.isdigit():
            sender = number_sender(sender)
        if sender not in user["senders"]:
            raise GatewayError(WRONG)
        if user["senders"][sender] == "V":
            raise GatewayError(NOT_ALLOWED)
        del user["senders"][sender]


class Handler(http.server.BaseHTTPRequestHandler):
    def do_POST(self):
        if self.path not in PATHS:
            self.send_error(404)
            return
        body = self.rfile.read(int(self.headers.get("Content-Length", 0))).decode("utf-8")
        form = dict(pair.partition("=")[::2] for pair in body.split("&"))
        reply = self.server.gateway.handle(form)
        print("CMD %s -> %s" % (form.get("CMD"), reply[:60].replace("\t", " ").replace("\r\n", " | ")), flush=True)
        data = (PREFIX + reply + SUFFIX).encode("utf-8")
        self.send_response(200)
        self.send_header("Content-Type", "text/plain; charset=utf-8")
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)


def main():
    here = os.path.dirname(os.path.abspath(__file__))
    port = int(sys.argv[1]) if len(sys.argv) > 1 else 443
    with open(os.path.join(here, "gateway-data.json"), encoding="utf-8") as f:
        data = json.load(f)
    server = http.server.ThreadingHTTPServer(("localhost", port), Handler)
    server.gateway = Gateway(data)
    context = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
    context.load_cert_chain(os.path.join(here, "gateway.crt"), os.path.join(here, "gateway.key"))
    server.socket = context.wrap_socket(server.socket, server_side=True)
    print("gateway stand-in listening on port %d" % port, flush=True)
    server.serve_forever()


if __name__ == "__main__":
    main()
