# Placeholder for the fonts "LyricsText 1" to "LyricsText 6", which are not here: DejaVu Sans
# from Debian (fonts-dejavu-core) with its family renamed, and a fontconfig file that makes them
# known. Usage: makefonts.py FOLDER; then set FONTCONFIG_FILE=FOLDER/fonts.conf.
import os, sys
from fontTools.ttLib import TTFont

folder = os.path.abspath(sys.argv[1])
os.makedirs(folder, exist_ok=True)
for number in range(1, 7):
    family = f"LyricsText {number}"
    for style, source in (("Regular", "DejaVuSans.ttf"), ("Bold", "DejaVuSans-Bold.ttf")):
        font = TTFont("/usr/share/fonts/truetype/dejavu/" + source)
        for record in font["name"].names:
            if record.nameID in (1, 16):
                record.string = family
            elif record.nameID in (4, 18):
                record.string = f"{family} {style}"
            elif record.nameID == 6:
                record.string = f"LyricsText{number}-{style}"
        font.save(os.path.join(folder, f"LyricsText{number}-{style}.ttf"))
with open(os.path.join(folder, "fonts.conf"), "w") as conf:
    conf.write('<?xml version="1.0"?>\n<!DOCTYPE fontconfig SYSTEM "fonts.dtd">\n<fontconfig>\n'
               '  <include ignore_missing="yes">/etc/fonts/fonts.conf</include>\n'
               f'  <dir>{folder}</dir>\n  <cachedir>{folder}/cache</cachedir>\n</fontconfig>\n')
