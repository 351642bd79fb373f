# Browser command for the tests: adds the address it is handed ($2) as a line of the file named by $1.
echo "$2" >> "$1"
