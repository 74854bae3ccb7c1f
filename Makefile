# Builds the stand-ins in stubs/, then runs the tests or starts the program (see README.md).
STUBS := stubs/libwininet.so stubs/libkernel32.so
XVFB := $(if $(DISPLAY),,xvfb-run -a)
# KERNEL32 is Mono's own name for the runtime, so its stand-in is preloaded; paths with \ read as /.
RUNENV := LD_PRELOAD=$(CURDIR)/stubs/libkernel32.so LD_LIBRARY_PATH=$(CURDIR)/stubs MONO_IOMAP=all

.PHONY: test run

stubs/lib%.so: stubs/%.c
	gcc -shared -fPIC -Wall -o $@ $<

test: $(STUBS)
	$(RUNENV) appdata=$$(mktemp -d) $(XVFB) dotnet test tests

run: $(STUBS)
	dotnet build src
	mkdir -p appdata
	$(RUNENV) appdata=$(CURDIR)/appdata $(XVFB) mono src/bin/Debug/net48/taldavo.exe
