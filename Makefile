# Builds the stand-in for xtapi.dll, both programs and their tests; `make test` runs all tests
# under Xvfb, with the stand-in and the fake zenity of tests/ (see README.md).
NUNIT = $(or $(NUGET_PACKAGES),$(HOME)/.nuget/packages)/nunit.consolerunner/3.16.3/tools/nunit3-console.exe

build:
	$(MAKE) -C stubs/xtapi
	dotnet build 001_DemoXTAPIVB/tests
	dotnet build 002_DemoXTAPIVCSApplication/tests

test: build
	PATH="$(CURDIR)/tests:$$PATH" LD_LIBRARY_PATH="$(CURDIR)/stubs/xtapi" xvfb-run -a mono $(NUNIT) --noresult --agents=1 \
		001_DemoXTAPIVB/tests/bin/Debug/net48/DemoXTAPIVB.Tests.dll \
		002_DemoXTAPIVCSApplication/tests/bin/Debug/net48/DemoXTAPIVCSApplication.Tests.dll

.PHONY: build test
