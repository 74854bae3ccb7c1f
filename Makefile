# Builds the stand-ins in stubs/, then runs the tests or starts the program (see README.md).
STUBS := stubs/libwininet.so
XVFB := $(if $(DISPLAY),,xvfb-run -a)
export LD_LIBRARY_PATH := $(CURDIR)/stubs

.PHONY: test run

stubs/lib%.so: stubs/%.c
	gcc -shared -fPIC -Wall -o $@ $<

test: $(STUBS)
	$(XVFB) dotnet test tests

run: $(STUBS)
	dotnet build src
	$(XVFB) mono src/bin/Debug/net48/taldavo.exe
