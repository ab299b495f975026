// Stand-in for the IDE test integration's discovery sink, which no package registry serves:
// it wraps the test platform's sink and hands each discovered test case on.
using Microsoft.VisualStudio.TestPlatform.ObjectModel;
using Microsoft.VisualStudio.TestPlatform.ObjectModel.Adapter;

namespace Microsoft.VisualStudio.TestPlatform.Extensions.VSTestIntegration
{
    public class NavigationDataSink : ITestCaseDiscoverySink
    {
        private readonly ITestCaseDiscoverySink _wrapped;

        public NavigationDataSink(ITestCaseDiscoverySink wrapped)
        {
            _wrapped = wrapped;
        }

        public void SendTestCase(TestCase discoveredTest)
        {
            _wrapped.SendTestCase(discoveredTest);
        }
    }
}
