#!/bin/sh
# Stand-in for the web browser, which this machine lacks: it only says which address it was asked to open.
# Mono runs it in place of "https://hashapp-home.example" (see start.sh), so the address is in its own path.
echo "browser stand-in: open https:${0#*/https:}"
