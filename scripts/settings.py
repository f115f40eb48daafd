# Writes the program's user settings file (My.Settings, section WELNOLIN.Settings) where Mono's
# settings provider looks for it, unless it exists already:
#   ~/.local/share/WELNOLIN/WELNOLIN.exe_Url_<sha1 of the exe's file URL>/user.config
#   python3 scripts/settings.py path/to/WELNOLIN.exe NAME=VALUE ...
import hashlib, os, sys
from xml.sax.saxutils import escape
exe = os.path.abspath(sys.argv[1])
url = "file://" + exe
base = os.environ.get("XDG_DATA_HOME") or os.path.expanduser("~/.local/share")
folder = os.path.join(base, "WELNOLIN", "WELNOLIN.exe_Url_" + hashlib.sha1(url.encode()).hexdigest())
path = os.path.join(folder, "user.config")
if os.path.exists(path):
    sys.exit(0)
settings = "".join(
    '      <setting name="%s" serializeAs="String">\n        <value>%s</value>\n      </setting>\n'
    % (name, escape(value)) for name, value in (a.split("=", 1) for a in sys.argv[2:]))
os.makedirs(folder, exist_ok=True)
with open(path, "w", encoding="utf-8") as f:
    f.write('''<?xml version="1.0" encoding="utf-8"?>
<configuration>
  <configSections>
    <sectionGroup name="userSettings" type="System.Configuration.UserSettingsGroup, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089">
      <section name="WELNOLIN.Settings" type="System.Configuration.ClientSettingsSection, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089" allowExeDefinition="MachineToLocalUser" requirePermission="false" />
    </sectionGroup>
  </configSections>
  <userSettings>
    <WELNOLIN.Settings>
%s    </WELNOLIN.Settings>
  </userSettings>
</configuration>
''' % settings)
