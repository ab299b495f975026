using System;

namespace References.Recursive
{
	/// <summary>
	/// Represents a binary tree implemented using a reference.
	/// </summary>
	class BinaryTree
	{
		/// <summary>
		/// With TreeSize 8 the tree has 8 levels and 255 nodes; TreeSize 1 or less gives a single
		/// node.
		/// </summary>
		public TreeNode Root = null;	// reference to root node


		/// <summary>
		/// Constructs a new binary tree of the specified size.
		/// </summary>
		/// <param name="TreeSize">The size of the binary tree to be constructed.</param>
		public BinaryTree(int TreeSize)
		{
			// create a new node as root
			Root = new TreeNode(TreeSize - 1, 0);

			Console.WriteLine("Root node created.");
		}
	}
}
