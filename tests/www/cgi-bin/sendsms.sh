#!/bin/sh
# Stand-in for an SMS provider's HTTP gateway: takes the demo account of the install root (smpptest / Smpp-Pass),
# records each request's query and answers "id:<number>"; anything else is answered "ERR".
echo "Content-Type: text/plain"
echo
case "&$QUERY_STRING&" in
  *"username=smpptest&password=Smpp-Pass&"*)
    echo "$QUERY_STRING" >> /tmp/sms-tests/http.txt
    echo "id:$(wc -l < /tmp/sms-tests/http.txt)" ;;
  *) echo "ERR: unknown account" ;;
esac
