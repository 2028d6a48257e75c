#!/usr/bin/env bash
# Stand-in for the hard-copy host's getHardCopy.bat, which the sample runs when no ICOPY window is
# open. It prints the command line it was given and appends it to getHardCopy.log in the desktop
# folder (USER32_DESKTOP, else /tmp/user32-desktop).
desktop=${USER32_DESKTOP:-/tmp/user32-desktop}
mkdir -p "$desktop"
echo "$*" | tee -a "$desktop/getHardCopy.log"
