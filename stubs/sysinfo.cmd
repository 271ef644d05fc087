#!/bin/sh
# Stand-in for the product's system-information scripts getdnfwv.cmd (.NET Framework versions),
# getiev.cmd (Internet Explorer version) and getreg.cmd (the product's registry settings), copied
# under those names next to Xam12PS.exe. Started as "<name> >> <report file>" (no shell does the
# redirection), it appends its section in Shift_JIS to the file named after ">>".
[ "$1" = ">>" ] && [ -n "$2" ] || exit 1
out=$(printf '%s' "$2" | tr '\\' /)
case "$(basename "$0")" in
  getdnfwv.cmd) { echo "■.NET Framework"; mono --version 2>/dev/null | head -n 1; } ;;
  getiev.cmd)   { echo "■Internet Explorer"; echo "なし"; } ;;
  *)            echo "■レジストリ"
                find "$HOME/.mono/registry/CurrentUser/software/lanrilor" \
                  "${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine/software/lanrilor" \
                  -name values.xml 2>/dev/null | while read -r f; do
                  echo "${f%/values.xml}"
                  tr -d '\n' < "$f" | sed 's#<value name="\([^"]*\)"type="[^"]*">\([^<]*\)</value>#    \1    \2\n#g; s#</*values>##g'
                done ;;
esac | sed 's/$/\r/' | iconv -c -f UTF-8 -t SHIFT_JIS >> "$out"
printf '\r\n' >> "$out"
