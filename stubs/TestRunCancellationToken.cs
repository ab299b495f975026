// Stand-in for the IDE test integration's cancellation token, which no package registry serves:
// the flag that MivaLorUteTestAdapter.Cancel sets and TmiBridge reads between tests.
namespace Microsoft.VisualStudio.TestPlatform.Extensions.VSTestIntegration
{
    public class TestRunCancellationToken
    {
        private volatile bool _canceled;

        public bool Canceled
        {
            get { return _canceled; }
        }

        public void Cancel()
        {
            _canceled = true;
        }
    }
}
