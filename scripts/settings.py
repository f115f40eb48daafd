# Sets one of the program's user settings (section WELNOLIN.Settings, from src/App.config) in
# its .exe.config.   python3 scripts/settings.py WELNOLIN.exe.config NAME VALUE
import re, sys
from xml.sax.saxutils import escape
path, name, value = sys.argv[1:]
text = open(path, encoding="utf-8").read()
pattern = r'(<setting name="%s" serializeAs="String">\s*)(<value\s*/>|<value>.*?</value>)' % re.escape(name)
text, count = re.subn(pattern, lambda m: m.group(1) + "<value>%s</value>" % escape(value), text, flags=re.S)
if count != 1:
    sys.exit("setting %s not found in %s" % (name, path))
open(path, "w", encoding="utf-8").write(text)
