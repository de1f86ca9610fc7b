#!/bin/sh
# Answers a POST with the body that was posted.
echo "Content-Type: text/plain"
echo
head -c "$CONTENT_LENGTH"
