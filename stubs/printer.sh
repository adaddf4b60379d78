# Stand-in printer (a device, can't be had here): Mono's print preview needs an installed printer, so
# this starts CUPS when it is not running and adds a queue that prints to /dev/null when none exists.
# Run as root: bash stubs/printer.sh
pgrep -x cupsd >/dev/null || cupsd || exit 1
for i in 1 2 3 4 5 6 7 8 9 10; do lpstat -r >/dev/null 2>&1 && break; sleep 1; done
lpstat -v 2>/dev/null | grep -q . || lpadmin -p Preview -E -v file:///dev/null -m raw 2>/dev/null
lpstat -v | grep -q .
