/*
 * Wraps another test framework handle and forwards every member to it unchanged, except
 * RecordResult. RecordResult first trims each of the result's attachment sets in place. It removes
 * every non-null attachment whose URI path does not end in "summary.xml" (compared
 * case-insensitively), then hands the result on. The test result's own attachment lists are
 * modified, not copies.
 */
using Microsoft.VisualStudio.TestPlatform.ObjectModel;
using Microsoft.VisualStudio.TestPlatform.ObjectModel.Adapter;
using Microsoft.VisualStudio.TestPlatform.ObjectModel.Logging;
using System;
using System.Collections.Generic;

namespace MivaLor.VSI.Tests
{
    class FrameworkHandleWrapper : IFrameworkHandle
    {
        /// <summary>
        /// Receives every call this class forwards; set once by the constructor.
        /// </summary>
        IFrameworkHandle _wrapped;

        public FrameworkHandleWrapper( IFrameworkHandle wrapped )
        {
            _wrapped = wrapped;
        }

        public bool EnableShutdownAfterTestRun
        {
            get { return _wrapped.EnableShutdownAfterTestRun; }
            set { _wrapped.EnableShutdownAfterTestRun = value; }
        }

        public int LaunchProcessWithDebuggerAttached( string filePath, string workingDirectory, string arguments, IDictionary<string, string> environmentVariables )
        {
            return _wrapped.LaunchProcessWithDebuggerAttached( filePath, workingDirectory, arguments, environmentVariables );
        }

        public void RecordAttachments( IList<AttachmentSet> attachmentSets )
        {
            _wrapped.RecordAttachments( attachmentSets );
        }

        public void RecordEnd( TestCase testCase, TestOutcome outcome )
        {
            _wrapped.RecordEnd( testCase, outcome );
        }

        public void RecordResult( TestResult testResult )
        {
            if ( testResult.Attachments != null )
            {
                foreach ( var attachmentSet in testResult.Attachments )
                {
                    if ( attachmentSet.Attachments != null )
                    {
                        // The loop walks backward so RemoveAt never shifts entries still to be
                        // checked. With three items, removing index 2 and then 1 leaves index 0 in
                        // place.
                        for ( int i = attachmentSet.Attachments.Count - 1; i >= 0; i-- )
                        {
                            // Null entries are skipped and kept. A path ending in
                            // "/run/Summary.XML" survives, while one ending in "/run/log.txt" is
                            // removed.
                            if ( attachmentSet.Attachments[i] != null && !attachmentSet.Attachments[i].Uri.AbsolutePath.EndsWith( "summary.xml", StringComparison.InvariantCultureIgnoreCase ) )
                                attachmentSet.Attachments.RemoveAt( i );
                        }
                    }
                }
            }

            // The result is forwarded after filtering, so the host sees only the remaining
            // attachments.
            _wrapped.RecordResult( testResult );
        }

        public void RecordStart( TestCase testCase )
        {
            _wrapped.RecordStart( testCase );
        }

        public void SendMessage( TestMessageLevel testMessageLevel, string message )
        {
            _wrapped.SendMessage( testMessageLevel, message );
        }
    }
}
