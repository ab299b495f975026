// Stand-in for the IDE test integration's bridge to the profiler, which no package registry
// serves. Each test file is one test; its lines name result files relative to the file's folder.
// Running a test attaches those files to its result, which passes when all of them exist.
using Microsoft.VisualStudio.TestPlatform.ObjectModel;
using Microsoft.VisualStudio.TestPlatform.ObjectModel.Adapter;
using Microsoft.VisualStudio.TestPlatform.ObjectModel.Logging;
using Microsoft.VisualStudio.TestPlatform.Extensions.VSTestIntegration;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace Microsoft.VisualStudio.TestPlatform.Extensions.TmiHelper
{
    public class TmiBridge : IDisposable
    {
        public void DiscoverTests( IEnumerable<string> sources, IDiscoveryContext discoveryContext, IMessageLogger logger,
                                   ITestCaseDiscoverySink discoverySink, Uri executorUri )
        {
            foreach ( var test in FindTests( sources, executorUri ) )
                discoverySink.SendTestCase( test );
        }

        /// <summary>
        /// Opens each source once and runs the given tests that belong to it.
        /// </summary>
        public void RunTests( IEnumerable<TestCase> tests, IEnumerable<string> sources, IRunContext runContext,
                              IFrameworkHandle frameworkHandle, Uri executorUri, TestRunCancellationToken token )
        {
            foreach ( var source in sources )
            {
                foreach ( var test in tests.Where( t => string.Equals( t.Source, source, StringComparison.OrdinalIgnoreCase ) ) )
                {
                    if ( token.Canceled )
                        return;
                    RunTest( test, source, frameworkHandle, executorUri );
                }
            }
        }

        public void RunAllTests( IEnumerable<string> sources, IRunContext runContext, IFrameworkHandle frameworkHandle,
                                 Uri executorUri, TestRunCancellationToken token )
        {
            RunTests( FindTests( sources, executorUri ), sources, runContext, frameworkHandle, executorUri, token );
        }

        public void Dispose()
        {
        }

        private static List<TestCase> FindTests( IEnumerable<string> sources, Uri executorUri )
        {
            return sources.Where( File.Exists )
                          .Select( source => new TestCase( Path.GetFileNameWithoutExtension( source ), executorUri, source ) )
                          .ToList();
        }

        private static void RunTest( TestCase test, string source, IFrameworkHandle frameworkHandle, Uri executorUri )
        {
            frameworkHandle.RecordStart( test );
            var folder = Path.GetDirectoryName( Path.GetFullPath( source ) );
            var files = File.ReadAllLines( source ).Where( line => line.Trim().Length > 0 )
                            .Select( line => Path.Combine( folder, line.Trim() ) ).ToList();
            var attachments = new AttachmentSet( executorUri, "Result files" );
            foreach ( var file in files )
                attachments.Attachments.Add( new UriDataAttachment( new Uri( file ), Path.GetFileName( file ) ) );

            var result = new TestResult( test );
            result.Outcome = files.All( File.Exists ) ? TestOutcome.Passed : TestOutcome.Failed;
            result.Attachments.Add( attachments );
            frameworkHandle.RecordResult( result );
            frameworkHandle.RecordEnd( test, result.Outcome );
        }
    }
}
