/*
 * Acts as both discoverer and executor for ".aqtimetest" sources, registered under one executor
 * URI. Each call creates a TmiBridge, disposes it with using, and delegates the work to it.
 * Discovery wraps the sink in NavigationDataSink. Both run paths wrap the framework handle in
 * FrameworkHandleWrapper, so only summary.xml attachments reach the host. A cancellation token is
 * kept in a field during a run so that Cancel, called separately, can reach the active bridge
 * call.
 */
using Microsoft.VisualStudio.TestPlatform.ObjectModel;
using Microsoft.VisualStudio.TestPlatform.ObjectModel.Adapter;
using Microsoft.VisualStudio.TestPlatform.ObjectModel.Logging;
using Microsoft.VisualStudio.TestPlatform.Extensions.TmiHelper;
using Microsoft.VisualStudio.TestPlatform.Extensions.VSTestIntegration;
using System;
using System.Collections.Generic;
using System.Linq;

namespace MivaLor.VSI.Tests
{
    [FileExtension(".aqtimetest")]
    [ExtensionUri(RawExecutorUriString)]
    [DefaultExecutorUri(RawExecutorUriString)]
    public class MivaLorUteTestAdapter : ITestExecutor, ITestDiscoverer
    {
        /// <summary>
        /// The attributes and every bridge call use this same URI, so discovered tests and results
        /// map back to this executor.
        /// </summary>
        private const string RawExecutorUriString = "executor://MivaLorTestExecutor/v1";

        /// <summary>
        /// Created at the start of each run and cleared to null when the bridge call returns.
        /// </summary>
        private TestRunCancellationToken _cancellationToken;
        
        public void DiscoverTests(IEnumerable<string> sources, IDiscoveryContext discoveryContext,
                                  IMessageLogger logger, ITestCaseDiscoverySink discoverySink )
        {
            using ( var tmiBridge = new TmiBridge() )
            {
                tmiBridge.DiscoverTests( sources, discoveryContext, logger, new NavigationDataSink( discoverySink ),
                                            new Uri( RawExecutorUriString ) );
            }
        }

		public void Cancel()
		{
            // With no run active the field is null, so the null-conditional call does nothing.
            _cancellationToken?.Cancel();
		}

        public void RunTests( IEnumerable<TestCase> tests, IRunContext runContext, IFrameworkHandle frameworkHandle )
        {
            // Validation runs before the token is created, so a rejected call leaves the field
            // unchanged.
            ValidateArg.NotNull(frameworkHandle, "frameworkHandle" );
            ValidateArg.NotNullOrEmpty(tests, "tests" );

            _cancellationToken = new TestRunCancellationToken();
            // Duplicate sources differing only by case collapse into one, so "A.aqtimetest" and
            // "a.aqtimetest" yield a single source.
            var sources = tests.Select(test => test.Source).Distinct(StringComparer.OrdinalIgnoreCase);
            using( var tmiBridge = new TmiBridge() )
            {
                tmiBridge.RunTests( tests, sources, runContext, new FrameworkHandleWrapper(frameworkHandle), new Uri( RawExecutorUriString ), _cancellationToken );
            }

            // Clearing the field means a later Cancel cannot act on the token of a finished run.
            _cancellationToken = null;
        }

        public void RunTests( IEnumerable<string> sources, IRunContext runContext, IFrameworkHandle frameworkHandle )
        {
            ValidateArg.NotNull(frameworkHandle, "frameworkHandle" );
            ValidateArg.NotNullOrEmpty(sources, "sources" );

            _cancellationToken = new TestRunCancellationToken();
            using( var tmiBridge = new TmiBridge() )
            {
                // Unlike the overload above, no test list is passed; the bridge runs everything it
                // finds in the given sources.
                tmiBridge.RunAllTests( sources, runContext, new FrameworkHandleWrapper(frameworkHandle), new Uri( RawExecutorUriString ), _cancellationToken );
            }

            _cancellationToken = null;
        }
    }
}
