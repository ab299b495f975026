using System;
using System.Text;

namespace References
{
	class MainClass
	{
		//***********************************************************
		// Method:		Walk
		//
		// Purpose:		Walks thru the specified BinaryTree and prints out
		//				the value of each node.
		//
		// Inputs:		tree	- Reference to the BinaryTree to walk.
		//				Right	- Boolean value indicating whether or
		//				not to display the right node.
		//
		//***********************************************************
		static void Walk(BinaryTree tree, bool Right)
		{
			//	a reference to Root
			TreeNode curNode = tree.Root;

			// The walk stops after printing a node whose chosen child is null, which is a leaf.
			int counter;

			// while curNode is not null
			for (counter = 0; curNode != null; counter++)
			{
				// print out value of curNode
				Console.Write("Level: {0}, value: ", curNode.Level);

				StringBuilder sb = new StringBuilder();

				// Level 0 has no path bits to print, so it gets a label instead.
				if (curNode.Level == 0)
				{
					sb.Append("root");
				}
				else
				{
					// Prints the low Level bits of Value, most significant first; Level 3 and
					// Value 5 give "101".
					for (int x = curNode.Level - 1; x >= 0; x--)
					{
						// Reads as Value & (1 << x), since the shift binds tighter than &.
						if ((curNode.Value & 1 << x) != 0)
						{
							sb.Append("1");
						}
						else
						{
							sb.Append("0");
						}
					}
				}
				Console.WriteLine(sb.ToString());
				// move to right or left node
				if (Right)
					curNode = curNode.RightNode;
				else
					curNode = curNode.LeftNode;
			}
		}


		//***********************************************************
		// Method:		Main
		//
		// Purpose:		Entry point of the application.
		//
		//***********************************************************
		[STAThread]
		static void Main(string[] args)
		{
			// create reference to BinaryTree
			BinaryTree tree2 = new BinaryTree(8);

			// walk thru tree starting at root: lefthand walk
			Console.WriteLine("Lefthand tree-walk:");
			// Walk only reads the tree, so the same tree serves both walks.
			Walk(tree2, false);

			Console.WriteLine();

			// walk thru tree starting at root: righthand walk
			Console.WriteLine("Righthand tree-walk:");
			Walk(tree2, true);

			Console.WriteLine("Press Enter to exit...");
			Console.ReadLine();
		}
	}		
}
