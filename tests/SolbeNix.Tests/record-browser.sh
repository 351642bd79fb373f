# Browser command for the tests: writes the address it is handed ($2) to the file named by $1.
echo "$2" > "$1"
