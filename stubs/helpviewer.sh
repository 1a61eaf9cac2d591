#!/bin/sh
# Stand-in for the Windows HTML Help viewer (a host program): Help.ShowHelp on Mono runs
# $MONO_HELP_VIEWER with the help file and topic; this prints what it was asked to show.
echo "help viewer: $*"
