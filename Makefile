# make test: builds the user32 stand-in, the program and its tests, and runs the tests.
# make run: builds them and starts the program with the stand-ins from stubs/.
# Both need an X display.
XUNIT = $(or $(NUGET_PACKAGES),$(HOME)/.nuget/packages)/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe

build: stubs/libuser32.so
	dotnet build tests

stubs/libuser32.so: stubs/user32.c
	gcc -shared -fPIC -o $@ $< -lX11 -l:libgdiplus.so.0

test: build
	LD_LIBRARY_PATH=$(CURDIR)/stubs mono $(XUNIT) tests/bin/Debug/net48/Tests.dll -noshadow

run: build
	PATH=$(CURDIR)/stubs:$$PATH LD_LIBRARY_PATH=$(CURDIR)/stubs mono src/bin/Debug/net48/WindowsApplication1.exe

.PHONY: build test run
