/*
 * Exercises the test adapter on real files in a fresh temporary folder: discovery names each test
 * after its file, running attaches only the file named summary.xml in any letter case, cancelling
 * stops the remaining sources, and bad arguments throw. Two recording fakes stand in for the
 * discovery sink and the framework handle and keep what the adapter reports.
 */
using Microsoft.VisualStudio.TestPlatform.ObjectModel;
using Microsoft.VisualStudio.TestPlatform.ObjectModel.Adapter;
using Microsoft.VisualStudio.TestPlatform.ObjectModel.Logging;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Xunit;

namespace MivaLor.VSI.Tests.Tests
{
    public class MivaLorUteTestAdapterTests : IDisposable
    {
        /// <summary>
        /// Every discovered test must carry this executor URI.
        /// </summary>
        private static readonly Uri ExecutorUri = new Uri( "executor://MivaLorTestExecutor/v1" );
        /// <summary>
        /// xUnit builds a new instance per test, so each test gets its own random folder, created
        /// in the constructor and deleted with its contents in Dispose.
        /// </summary>
        private readonly string _folder = Path.Combine( Path.GetTempPath(), Path.GetRandomFileName() );
        private readonly MivaLorUteTestAdapter _adapter = new MivaLorUteTestAdapter();

        public MivaLorUteTestAdapterTests()
        {
            Directory.CreateDirectory( _folder );
        }

        public void Dispose()
        {
            Directory.Delete( _folder, true );
        }

        /// <summary>
        /// Writes a test file that names the given result files, and the result files beside it.
        /// </summary>
        private string TestFile( string name, params string[] resultFiles )
        {
            // The result files are written empty beside the test file, and the test file holds
            // their names one per line.
            foreach ( var resultFile in resultFiles )
                File.WriteAllText( Path.Combine( _folder, resultFile ), "" );
            var path = Path.Combine( _folder, name );
            File.WriteAllLines( path, resultFiles );
            return path;
        }

        [Fact]
        public void DiscoveredTestsRunAndKeepOnlySummaryXml()
        {
            // Both spellings of summary.xml must be kept, while a.log and b.txt must be left out
            // of the results.
            var sources = new[] { TestFile( "a.aqtimetest", "summary.xml", "a.log" ), TestFile( "b.aqtimetest", "SUMMARY.XML", "b.txt" ) };
            var sink = new RecordingSink();
            _adapter.DiscoverTests( sources, null, null, sink );
            // Test names are the file names without their extension, in the order of the sources.
            Assert.Equal( new[] { "a", "b" }, sink.Tests.Select( test => test.FullyQualifiedName ) );
            Assert.All( sink.Tests, test => Assert.Equal( ExecutorUri, test.ExecutorUri ) );

            var handle = new RecordingHandle();
            _adapter.RunTests( sources, null, handle );
            Assert.Equal( new[] { "summary.xml", "SUMMARY.XML" },
                          handle.Results.Select( result => Path.GetFileName( result.Attachments.Single().Attachments.Single().Uri.LocalPath ) ) );
            Assert.All( handle.Results, result => Assert.Equal( TestOutcome.Passed, result.Outcome ) );
        }

        [Fact]
        public void ChosenTestsRunOncePerFileWhateverItsLetterCase()
        {
            var source = TestFile( "a.aqtimetest", "summary.xml" );
            // Two cases whose sources differ only in letter case each still get a result, in the
            // order given.
            var tests = new[] { new TestCase( "a", ExecutorUri, source ), new TestCase( "a", ExecutorUri, source.ToUpperInvariant() ) };

            var handle = new RecordingHandle();
            _adapter.RunTests( tests, null, handle );

            Assert.Equal( tests, handle.Results.Select( result => result.TestCase ) );
        }

        [Fact]
        public void CancelStopsTheTestsNotYetRunAndDoesNothingOutsideARun()
        {
            // Cancel before any run must not throw or stop the later run.
            _adapter.Cancel();
            // Cancelling from inside the first result stops the second source, so only one result
            // is recorded.
            var handle = new RecordingHandle { OnResult = _adapter.Cancel };

            _adapter.RunTests( new[] { TestFile( "a.aqtimetest", "summary.xml" ), TestFile( "b.aqtimetest", "summary.xml" ) }, null, handle );

            Assert.Single( handle.Results );
        }

        [Fact]
        public void EmptyListsAndAMissingHandleAreRefused()
        {
            // Empty test or source lists give ArgumentException, and a missing handle gives
            // ArgumentNullException.
            Assert.Throws<ArgumentException>( () => _adapter.RunTests( new TestCase[0], null, new RecordingHandle() ) );
            Assert.Throws<ArgumentException>( () => _adapter.RunTests( new string[0], null, new RecordingHandle() ) );
            Assert.Throws<ArgumentNullException>( () => _adapter.RunTests( new[] { "a.aqtimetest" }, null, null ) );
        }

        private class RecordingSink : ITestCaseDiscoverySink
        {
            public readonly List<TestCase> Tests = new List<TestCase>();

            public void SendTestCase( TestCase discoveredTest )
            {
                Tests.Add( discoveredTest );
            }
        }

        private class RecordingHandle : IFrameworkHandle
        {
            public readonly List<TestResult> Results = new List<TestResult>();
            /// <summary>
            /// Runs after each recorded result, letting a test act in the middle of a run; by
            /// default it does nothing.
            /// </summary>
            public Action OnResult = () => { };

            public bool EnableShutdownAfterTestRun { get; set; }

            /// <summary>
            /// The other handle members accept and ignore their calls; this one just returns 0.
            /// </summary>
            public int LaunchProcessWithDebuggerAttached( string filePath, string workingDirectory, string arguments, IDictionary<string, string> environmentVariables )
            {
                return 0;
            }

            public void RecordAttachments( IList<AttachmentSet> attachmentSets )
            {
            }

            public void RecordEnd( TestCase testCase, TestOutcome outcome )
            {
            }

            public void RecordResult( TestResult testResult )
            {
                Results.Add( testResult );
                OnResult();
            }

            public void RecordStart( TestCase testCase )
            {
            }

            public void SendMessage( TestMessageLevel testMessageLevel, string message )
            {
            }
        }
    }
}
