/*
 * Builds a complete binary tree of numbered nodes, where each level-n node's value also encodes
 * its path from the root. The constructor adds one level at a time and uses GetNode to find each
 * parent, so a level must be complete before the next is built.
 */
using System;
using System.Runtime.InteropServices;

namespace References
{
	/// <summary>
	/// Cache data structure.
	/// </summary>
	
	internal class TreeNode : IDisposable
	{

		/// <summary>
		/// Variables.
		/// </summary>
		private TreeNode						left;
		private TreeNode						right;
		private Int32							nodeValue;
		private Int32							nodeLevel;


		/// <summary>
		/// Constructor
		/// </summary>
		public TreeNode(Int32 Level, Int32 Value)
		{
			nodeValue = Value;
			nodeLevel = Level;
		}


		/// <summary>
		/// Destructors
		/// </summary>
		private void Destroy()
		{
		}


		public TreeNode LeftNode
		{
			set
			{
				left = value;
			}
			get
			{
				return left;
			}
		}


		public TreeNode RightNode
		{
			set
			{
				right = value;
			}
			get
			{
				return right;
			}
		}


		public Int32 Level
		{
			get
			{
				return nodeLevel;
			}
		}


		public Int32 Value
		{
			get
			{
				return nodeValue;
			}
		}


		protected virtual void Dispose([MarshalAs(UnmanagedType.U1)] bool disposing)
		{
			if (disposing)
			{
				Destroy();
			}
		}

		#region IDisposable Members

		public void Dispose()
		{
			Dispose(true);
			GC.SuppressFinalize(this);
		}

		#endregion
	}


	/// <summary>
	/// Cache data structure.
	/// </summary>
	
	internal class BinaryTree
	{
		/// <summary>
		/// Variables.
		/// </summary>
		private TreeNode						root;


		/// <summary>
		/// Constructor. Level itself is root.
		/// </summary>
		public BinaryTree(Int32 level)
		{
			Int32			a, b;
			TreeNode		Node = null;
			
			
			// The root is always present, so a level of zero or one yields only this node.
			root = new TreeNode(0, 0);
			if (level > 1)
			{
				for (a=1; a<level; a++)
				{
					// Level a-1 holds 2^(a-1) nodes, and each gets two children in this pass.
					for (b=0; b<Math.Pow(2, a-1); b++)
					{
						Node = GetNode(a-1, b);
						Node.LeftNode = new TreeNode(a, b);
						// The right child sets bit a-1 of the parent's value. For a=2, parent
						// (1,1) gets children (2,1) and (2,3).
						Node.RightNode = new TreeNode(a, b + (1 << (a-1)));
					}
				}
			}
		}


		/// <summary>
		/// Get Node.
		/// </summary>
		public TreeNode GetNode(Int32 Level, Int32 value)
		{
			TreeNode		Node = null;
			Int32			a;
			
			
			Node = root;
			for (a=0; a<Level; a++)
			{
				// Bit a picks the branch at depth a, lowest bit first, and bits at or above Level
				// are ignored. For example, GetNode(2,2) goes left, then right, and reaches (2,2).
				if ((value & (1 << a)) != 0)
				{
					Node = Node.RightNode;
				}
				else
				{
					Node = Node.LeftNode;
				}
			}
			return Node;
		}


		/// <summary>
		/// Get Root.
		/// </summary>
		public TreeNode Root
		{
			get 
			{
				return root;
			}
		}
	}
}
