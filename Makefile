STUBS := $(CURDIR)/stubs
STUB_LIBRARIES := $(STUBS)/libshell32.so $(STUBS)/libole32.so
EXE := src/bin/Debug/net48/part.exe
export LD_LIBRARY_PATH := $(STUBS)
export MONO_IOMAP := all

.PHONY: build test run

$(STUB_LIBRARIES): stubs/shell32.c
	gcc -shared -fPIC -o $@ $<

build: $(STUB_LIBRARIES)
	dotnet build src

test: build
	dotnet test tests

run: build
	mono $(EXE)
