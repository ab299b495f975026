using System;
using System.Collections;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Text;




namespace References
{
    internal sealed class Main
    {
        
        /// <summary>
        /// This walks the tree from the root down one edge, printing each node's level and path
        /// bits. Right chooses the right edge instead of the left.
        /// </summary>
        public static void Walk(BinaryTree tree, bool Right)
        {
            // This line declares a TreeNode variable
            // to hold the current node.
            TreeNode currentNode = tree.Root;
            // The checked context makes any int overflow throw instead of wrapping.
            checked
            {
                // If there are no nodes left to visit
                // then we exit the subroutine gracefully.
                while (currentNode != null)
                {
                    {
                        // This line tells our tree to display to
                        // the console its current level, and that
                        // it has not yet written a value to the console yet.
                        Console.Write("Level: {0}, value: ", currentNode.Level);
                        // This line creates a StringBuilder object that
                        // is responsible for building the current binary
                        // representation of the nodes value.
                        StringBuilder NodeValue = new StringBuilder();
                        // In order to display a binary representation of the
                        // nodes value, we first need to convert it into a BitArray.
                        int[] Value = new[] { currentNode.Value };
                        // The BitArray built from one int holds its 32 bits, least significant
                        // first, so nBits[0] is the first turn below the root.
                        BitArray nBits = new BitArray(Value);
                        // Using the node values level, we create a sequence of
                        // 1's and 0's representing the binary value of the node.
                        if (currentNode.Level == 0)
                            NodeValue.Append("Root");
                        else
                        {
                            // Only the low Level bits belong to the path. Higher bits are always
                            // zero for nodes built by BinaryTree.
                            int i = currentNode.Level - 1;
                            // Bits are printed from the highest down, so the deepest turn comes
                            // first. For example, level 3 value 5 (binary 101) prints "101", and
                            // level 3 value 1 prints "001".
                            while (i >= 0)
                            {
                                NodeValue.Append(Convert.ToInt32(nBits[i]).ToString());
                                i--;
                            }
                        }

                        // Once we have created the binary representation
                        // of the nodes value, we can print it to the console
                        // window.
                        Console.WriteLine(NodeValue.ToString());
                    }

                    // The walk follows one child pointer per step and stops after the first node
                    // whose child on that side is null. That node is a leaf at the deepest tier.
                    // On the left edge every value is 0, so each line is all zeros. On the right
                    // edge every value is 2^Level - 1, so each line is all ones.
                    if (Right)
                        currentNode = currentNode.RightNode;
                    else
                        // Once we have visited the current node, we move
                        // on to the next node as according to the user
                        // by passing the last Boolean value pased into
                        // the walk subroutine to a fast evaluator.
                        currentNode = currentNode.LeftNode;
                }
            }
        }
        [STAThread]
        public static void Run()
        {
            // This line creates an instance of the
            // Binary-Tree class to use in our experiment.
            var btree = new BinaryTree(8);

            // These lines perform a left-hand traversal and then
            // a right-hand traversal of the binary tree using the
            // tree-walk procedure.
            Console.WriteLine("Lefthand tree-walk:");
            // The left walk finishes before the right walk starts, so the two outputs appear as
            // separate blocks.
            Walk(btree, false);
            Console.WriteLine();
            Console.WriteLine("Righthand tree-walk:");
            Walk(btree, true);

            // This line lets the user know that they are
            // finished with the application.
            Console.WriteLine("Press Enter to exit...");
            // This waits for Enter so the console window stays open long enough to read the
            // output.
            Console.ReadLine();
        }

        // This class is responsible for the creation
        // of an individual node in the binary tree.
        public class TreeNode
        {
            #region Static and Local Values

            private TreeNode left;
            private TreeNode right;
            private int nodeValue;
            private int nodeLevel;

            // This line creates an instance of the
            // TreeNode class and asks for a level
            // and value number.
            public TreeNode(int Level, int Value)
            {
                // This line sets the nodes number equal
                // to the sent value.
                nodeValue = Value;

                // This line sets the nodes level equal
                // to the sent number.
                nodeLevel = Level;
            }

            #endregion

            #region Properties

            // This line creates a readable and
            // writable property for accessing the
            // tree structure.
            public TreeNode LeftNode
            {
                get
                {
                    return left;
                }

                set
                {
                    left = value;
                }
            }

            // This line creates a readable and
            // writable property for accessing the
            // tree structure.
            public TreeNode RightNode
            {
                get
                {
                    return right;
                }

                set
                {
                    right = value;
                }
            }

            // This line creates a readable property
            // for getting the nodes level.
            public int Level
            {
                get
                {
                    return nodeLevel;
                }
            }

            // This line creates a readable property
            // for getting the nodes value.
            public int Value
            {
                get
                {
                    return nodeValue;
                }
            }

            #endregion

        }

        // This class is where we build the main binary tree structure.
        public class BinaryTree
        {
            #region Static and Local Values

            // This line holds the root node
            // of the binary tree.
            private readonly TreeNode rootNode;

            #endregion

            #region Initializers
            // This line creates an instance of the BinaryTree
            // class and asks for a level parameter so we can
            // decide how big to make our tree.
            public BinaryTree(int level)
            {

                // These lines set up the default root node, and then
                // make sure the user has given us enough information to
                // draw more than the default root node.
                rootNode = new TreeNode(0, Value: 0);
                // A level of 1 or less leaves only the root. Level counts tiers including the
                // root, so BinaryTree(8) builds tiers 0 to 7.
                if (level > 1)
                {
                    // Math.Pow results are cast to int inside checked. A tier count large enough
                    // to push 2^(t-1) past int range throws OverflowException rather than
                    // producing wrong node numbers.
                    checked
                    {
                        // These lines start a for loop in order to create
                        // the rest of the tree by dimensioning an Integer
                        // so we can use it to make sure we only build to the
                        // level that the user asks for, then we make sure it
                        // is not less than zero and dimension another Integer
                        // that we can use to make sure we do not build too many
                        // nodes on each level of the tree.
                        // This line creates a for loop that binds the
                        // tier number to go up to so we can make sure
                        // we do not build the tree past the level the
                        // user asks for.
                        for (int tiers = 1; tiers <= level - 1; tiers++)
                        {
                            // This line creates a for loop where all we must do is
                            // set the nodes attributes equal to the current
                            // nodes tier and node numbers.
                            var lastNode = (int)Math.Round(Math.Pow(2d, tiers - 1d) - 1d);
                            // Tier t has 2^(t-1) parents in tier t-1, numbered 0 to 2^(t-1)-1.
                            // Tiers are built in order, so every parent GetNode looks up already
                            // exists.
                            for (int nodes = 0; nodes <= lastNode; nodes++)
                            {
                                // These lines discern the value of the node
                                // that we will insert left and right child
                                // nodes under, and then build those child nodes.
                                var nodeRoot = GetNode(tiers - 1, nodes);
                                // A left child keeps its parent's number. Bit t-1 stays 0, which
                                // means "went left" at this depth.
                                nodeRoot.LeftNode = new TreeNode(tiers, nodes);
                                // A right child sets bit t-1 by adding 2^(t-1). For example,
                                // parent 1 at tier 2 gives children 1 and 5 at tier 3. Each number
                                // is unique within its tier, and its low t bits spell the path
                                // from the root.
                                nodeRoot.RightNode = new TreeNode(tiers, (int)Math.Round(nodes + Math.Pow(2d, tiers - 1d)));
                            }
                        }
                    }
                }
            }
            #endregion

            #region Methods

            // This line creates a function for getting
            // nodes using their level and value.
            public TreeNode GetNode(int Level, int value)
            {
                // These lines build a BitArray based on the integer
                // value of the node in question, then we navigate
                // the tree to where our node is sitting.
                BitArray nBits;
                int i;
                var roots = Root;
                nBits = new BitArray(new[] { value });

                checked
                {
                    // Bit i gives the turn taken when stepping from tier i to tier i+1, reading
                    // from the least significant bit up. Level 0 runs no steps and returns the
                    // root. A level above 32 would index past the 32 bits of the int and throw.
                    for (i = 0; i <= Level - 1; i++)
                    {
                        // This relies on the node existing. If a path leads past a leaf, roots
                        // becomes null and the next step throws NullReferenceException.
                        if (nBits[i])
                            roots = roots.RightNode;
                        else
                            // Here we look at the Bit at index 0, if it is 1
                            // we go right, if it is not true we go left. Then
                            // we increment our search to the next nodes and do
                            // it again. This process will continue until we
                            // reach the desired node.
                            roots = roots.LeftNode;
                    }

                    // Once we find our desired node, we
                    // return it as our final function output.
                    return roots;
                }
            }
            #endregion

            #region Properties

            // This line creates a readable property
            // for accessing the tree structure.
            public TreeNode Root
            {
                get
                {
                    return rootNode;
                }
            }

            #endregion
        }
    }
}
