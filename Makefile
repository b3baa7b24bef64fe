# make test: builds the stand-ins, the bar and its tests, and runs the tests (needs a display).
# make start: builds and starts the bar.
STUBS = $(CURDIR)/stubs
BIN = src/bin/Debug/net48
RUN = env MONO_IOMAP=all LD_LIBRARY_PATH=$(STUBS) PATH=$(STUBS):$(PATH) mono
XUNIT = $(HOME)/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe

test:
	$(MAKE) -C stubs
	dotnet build tests/tests.vbproj
	cd tests/bin/Debug/net48 && $(RUN) $(XUNIT) tests.dll -noshadow

start:
	$(MAKE) -C stubs
	dotnet build src/App.vbproj
	cd $(BIN) && $(RUN) App.exe

.PHONY: test start
