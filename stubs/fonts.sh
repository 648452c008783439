#!/bin/sh
# Stand-in for Windows' Arial, Courier New and Wingdings, which PDFYap reads from the fonts folder
# (~/.fonts under Mono): links Debian's free fonts there under the Windows names. The PDF does not
# embed them; only their metrics are read.
set -e
d="$HOME/.fonts"
mkdir -p "$d"
ln -sf /usr/share/fonts/truetype/liberation/LiberationSans-Regular.ttf "$d/arial.ttf"
ln -sf /usr/share/fonts/truetype/liberation/LiberationMono-Regular.ttf "$d/cour.ttf"
ln -sf /usr/share/fonts/truetype/dejavu/DejaVuSans.ttf "$d/wingding.ttf"
