namespace References.Recursive
{
	/// <summary>
	/// Represents a node of the binary tree.
	/// </summary>
	class TreeNode
	{
		public TreeNode LeftNode = null;	// reference to left node
		public TreeNode RightNode = null;	// reference to right node

		public int Value;	// node value

		public int Level = 0;

		public TreeNode(int Size, int Level)
		{
			int newValue = 0;
			this.Level = Level;
			// Children get one less Size; Size 0 or less makes a leaf.
			if (--Size >= 0)
			{
				// create node to left
				LeftNode = new TreeNode(Size, Level + 1);

				// create node to right
				RightNode = new TreeNode(Size, Level + 1);

				// set node value
				newValue = LeftNode.Value + 1;

				// At Level 6 this gives (0 + 1) << 6 = 64; at Level 5, (64 + 1) << 5 = 2080.
				for (int counter = 0; counter < Level; ++counter)
				{
					newValue = newValue << 1;
				}
			}
			// Level here is the parameter, so the root's Value is 0.
			if (Level == 0)
				Value = 0;
			else
				Value = newValue;
		}

	}
}
