#!/bin/sh
# Stand-in for the suite's other programs (DradariaOLFnet, DradariaREDnet, DradariaLONnet,
# DradariaRECEPTnet, VMedlemsreg), which are not part of this project. Laid into the program
# folder under each program's .exe name, it reports which one was started.
echo "$(basename "$0") started" | tee -a "$(dirname "$0")/started.log"
