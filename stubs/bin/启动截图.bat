#!/bin/sh
# Stands in for the batch file 启动截图.bat that starts a screen-capture tool (MDI.Menus 截图); Shell runs it from the program's folder, so it is copied there.
# Appends one line to $IXVIZO_STUB_LOG (default /tmp/ixvizo-stubs.log): time, its name, each argument in [].
log=${IXVIZO_STUB_LOG:-/tmp/ixvizo-stubs.log}
{ printf '%s %s' "$(date '+%F %T')" "${0##*/}"; [ $# -gt 0 ] && printf ' [%s]' "$@"; echo; } >> "$log"
