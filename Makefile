# make test: builds the stand-ins, the bar and its tests, and runs the tests (needs a display).
# make start: builds and starts the bar.
STUBS = $(CURDIR)/stubs
BIN = src/bin/Debug/net48
RUN = env MONO_IOMAP=all LD_LIBRARY_PATH=$(STUBS) PATH=$(STUBS):$(PATH) mono

test:
	$(MAKE) -C stubs
	dotnet build tests/tests.vbproj
	cd tests/bin/Debug/net48 && $(RUN) xunit.console.exe tests.dll -noshadow

start:
	$(MAKE) -C stubs
	dotnet build src/App.vbproj
	cd $(BIN) && $(RUN) App.exe

.PHONY: test start
