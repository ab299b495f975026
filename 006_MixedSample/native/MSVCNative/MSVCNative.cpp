// The sample's MSVC library: the same profiling workload as frm_Main.ProfilingTest.
#include <chrono>
#include <thread>

static const int millisecondsTimeout = 10;

static void Sleep(int milliseconds)
{
	std::this_thread::sleep_for(std::chrono::milliseconds(milliseconds));
}

static void DoActionA()
{
	Sleep(10);
}

static void DoActionB()
{
	Sleep(10);
}

static void DoActionC()
{
	DoActionA();
	for (int i = 0; i < 100; i++)
	{
		DoActionB();
	}
}

extern "C" void MSVCProfilingTest(int param)
{
	for (int i = 0; i < param; i++)
	{
		Sleep(millisecondsTimeout);
		DoActionA();
		DoActionB();
		DoActionC();
	}
}

extern "C" void MSVCDoQuickProfilingTest()
{
	MSVCProfilingTest(3);
}

extern "C" void MSVCDoSlowProfilingTest()
{
	MSVCProfilingTest(5);
}
