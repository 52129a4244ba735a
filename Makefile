STUBS := $(CURDIR)/stubs
EXE := src/bin/Debug/net48/part.exe
export LD_LIBRARY_PATH := $(STUBS)
export MONO_IOMAP := all

.PHONY: build test run

$(STUBS)/libshell32.so $(STUBS)/libole32.so: stubs/shell32.c
	gcc -shared -fPIC -o $@ $<

build: $(STUBS)/libshell32.so $(STUBS)/libole32.so
	dotnet build src

test: build
	dotnet test tests

run: build
	mono $(EXE)
