# Builds the stand-ins in stubs/, then runs the tests or starts the program (see README.md).
STUBS := stubs/libwininet.so stubs/libkernel32.so
XVFB := $(if $(DISPLAY),,xvfb-run -a)
# KERNEL32 is Mono's own name for the runtime, so its stand-in is preloaded; paths with \ read as /.
RUNENV := LD_PRELOAD=$(CURDIR)/stubs/libkernel32.so LD_LIBRARY_PATH=$(CURDIR)/stubs MONO_IOMAP=all
APP := src/bin/Debug/net48
PORTAL_PORT := 8642
ACCOUNT := student1:pass1234

.PHONY: test run

stubs/lib%.so: stubs/%.c
	gcc -shared -fPIC -Wall -o $@ $<

# Built before Xvfb starts: a build inside xvfb-run now and then left the tests unable to open the display.
test: $(STUBS)
	dotnet build tests
	$(RUNENV) appdata=$$(mktemp -d) $(XVFB) dotnet test tests --no-build

# The portal stand-in answers at 127.0.0.1:$(PORTAL_PORT) while the program runs, for the account $(ACCOUNT).
run: $(STUBS)
	dotnet build src
	dotnet build stubs/WinHttp -o $(APP)
	dotnet build stubs/Portal
	sed -i -e 's#<value>http://www.google.co.jp/</value>#<value>http://127.0.0.1:$(PORTAL_PORT)/</value>#' \
	  -e 's#<value>https://wnet.nagoya-u.ac.jp/nu-wnet2/process.php</value>#<value>http://127.0.0.1:$(PORTAL_PORT)/login</value>#' \
	  $(APP)/taldavo.exe.config
	mkdir -p appdata
	mono stubs/Portal/bin/Debug/net48/Portal.exe $(PORTAL_PORT) $(ACCOUNT) & portal=$$!; \
	  $(RUNENV) appdata=$(CURDIR)/appdata $(XVFB) mono $(APP)/taldavo.exe; status=$$?; kill $$portal; exit $$status
