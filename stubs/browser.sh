#!/usr/bin/env bash
# Stand-in for the web browser. Each executable entry under stubs/web/http:/<host>/<path> links
# here, and under Mono Process.Start(url) runs the entry that the URL names (stubs/web comes
# first on PATH). It opens nothing: it records the URL, a line each, in browser.log in the
# program's working folder.
url=${0##*/http:}
echo "http://${url#//}" >> browser.log
