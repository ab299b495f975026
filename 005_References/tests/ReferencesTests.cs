/*
 * Checks the printed left and right walks and how BinaryTree numbers and finds its nodes, plus the
 * leaves of a tree under Recursive.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using Xunit;

namespace References.Tests
{
    public class ReferencesTests
    {
        [Fact]
        public void MainPrintsTheLeftAndRightWalks()
        {
            var output = new StringWriter();
            TextReader oldIn = Console.In;
            TextWriter oldOut = Console.Out;
            // Input holds one newline so the final ReadLine returns, and the finally block
            // restores both streams even if Main throws.
            Console.SetIn(new StringReader(Environment.NewLine));
            Console.SetOut(output);
            try
            {
                typeof(MainClass).GetMethod("Main", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, new object[] { new string[0] });
            }
            finally
            {
                Console.SetIn(oldIn);
                Console.SetOut(oldOut);
            }

            // Each walk prints the root, then levels 1 to 7 as that many repeated bits: zeros on
            // the left edge, ones on the right.
            Func<char, string[]> walk = bit => new[] { "Level: 0, value: root" }
                .Concat(Enumerable.Range(1, 7).Select(level => "Level: " + level + ", value: " + new string(bit, level))).ToArray();
            var expected = new[] { "Lefthand tree-walk:" }.Concat(walk('0')).Concat(new[] { "", "Righthand tree-walk:" })
                .Concat(walk('1')).Concat(new[] { "Press Enter to exit...", "" });
            Assert.Equal(expected, output.ToString().Split(new[] { Environment.NewLine }, StringSplitOptions.None));
        }

        [Fact]
        public void GetNodeFollowsTheValueBitsLowestFirst()
        {
            var tree = new BinaryTree(3);

            // Value 3 is binary 11, so both turns go right; value 1 turns right at bit 0, then
            // left at bit 1.
            Assert.Same(tree.Root.RightNode.RightNode, tree.GetNode(2, 3));
            Assert.Same(tree.Root.RightNode.LeftNode, tree.GetNode(2, 1));
            Assert.Equal(1, tree.GetNode(2, 1).Value);
            Assert.Equal(2, tree.GetNode(2, 1).Level);
        }

        [Fact]
        public void RecursiveTreeLeavesKeepTheirLevel()
        {
            var leaf = new Recursive.BinaryTree(3).Root.LeftNode.LeftNode;

            Assert.Null(leaf.LeftNode);
            Assert.Equal(2, leaf.Level);
        }

        [Fact]
        public void ATreeOfLevelOneOrLessIsTheRootAlone()
        {
            foreach (var level in new[] { 1, 0 })
            {
                var tree = new BinaryTree(level);
                Assert.Null(tree.Root.LeftNode);
                Assert.Null(tree.Root.RightNode);
            }
        }
    }
}
