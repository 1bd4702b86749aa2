# Builds the KERNEL32 stand-in, the program and its tests; runs the tests or starts the program.
NUNIT = $(shell dotnet nuget locals global-packages -l | sed 's/^global-packages: //')nunit.consolerunner/3.16.3/tools/nunit3-console.exe
XVFB = xvfb-run -a -s "-screen 0 1280x1024x24"
RUN = env LANG=ja_JP.UTF-8 MONO_IOMAP=all LD_PRELOAD=$(CURDIR)/stubs/libkernel32.so

stubs/libkernel32.so: stubs/kernel32.c
	gcc -shared -fPIC -Wall -O2 -o $@ $< -liniparser

build: stubs/libkernel32.so
	dotnet build tests/rTimeDiff.Tests.vbproj

test: build
	$(XVFB) $(RUN) mono $(NUNIT) --noresult tests/bin/Debug/net48/rTimeDiff.Tests.dll

start: stubs/libkernel32.so
	dotnet build src/rTimeDiff.vbproj
	$(if $(DISPLAY),,$(XVFB)) $(RUN) mono src/bin/Debug/net48/rTimeDiff.exe

.PHONY: build test start
