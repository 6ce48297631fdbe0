	/*
	 * Wraps an XML element that holds Title, Response and Resolution child elements, each found by
	 * its local name with an empty namespace argument. The constructors pass the backing document
	 * or node to Altova.Node. For each of the three child kinds, accessors count, test, fetch,
	 * remove, append, insert and replace children by position, and hand them back wrapped in
	 * TitleType, ResponseType or ResolutionType. AdjustPrefix walks all three kinds in turn and
	 * recurses into each wrapped child.
	 */
	using System.Xml;
	using Altova.Types;

	
	namespace CaltaDor
	{
		public class EventTypeOld : Altova.Node
		{
			#region Constructors
			public EventTypeOld() : base()
			{	
			}
			
			public EventTypeOld(XmlDocument doc) : base(doc)
			{	
			}
			
			public EventTypeOld(XmlNode node) : base(node)
			{	
			}
            
			public EventTypeOld(Altova.Node node) : base(node)
			{	
			}
			#endregion // Constructors

			
			/// <summary>
			/// Visits every Title child, then every Response, then every Resolution. Each node goes
			/// to InternalAdjustPrefix with true, and then a wrapper of the matching type is built
			/// on it so that the same call repeats down the tree.
			/// </summary>
			public override void AdjustPrefix()
			{		
				int actual_count, counter;
				
				// The count is read once per kind, before its loop; the loop only reads nodes, so
				// the count stays valid for every index.
				actual_count = DomChildCount( NodeType.Element, "", "Title");
				for (counter = 0; counter < actual_count; counter++)
				{
					XmlNode DOMNode = GetDomChildAt( NodeType.Element, "", "Title", counter);
					InternalAdjustPrefix(DOMNode, true);
					new TitleType(DOMNode).AdjustPrefix();
				}

				actual_count = DomChildCount( NodeType.Element, "", "Response");
				for (counter = 0; counter < actual_count; counter++)
				{
					XmlNode DOMNode = GetDomChildAt( NodeType.Element, "", "Response", counter);
					InternalAdjustPrefix(DOMNode, true);
					new ResponseType(DOMNode).AdjustPrefix();
				}

				actual_count = DomChildCount( NodeType.Element, "", "Resolution");
				for (counter = 0; counter < actual_count; counter++)
				{
					XmlNode DOMNode = GetDomChildAt( NodeType.Element, "", "Resolution", counter);
					InternalAdjustPrefix(DOMNode, true);
					new ResolutionType(DOMNode).AdjustPrefix();
				}
			}
                    
		#region Title accessor methods
			/// <summary>
			/// Fixed bounds of 1 for both min and max. GetTitleCount reports the real number, which
			/// can be 0 or more than 1, because nothing in this class enforces the bounds.
			/// </summary>
			public int GetTitleMinCount() 
			{
				return 1;
			}
            
			public int GetTitleMaxCount() 
			{
				return 1;
			}
            
			public int GetTitleCount() 
			{
				return DomChildCount(NodeType.Element, "", "Title");
			}
            
			public bool HasTitle() 
			{
				return HasDomChild(NodeType.Element, "", "Title");
			}
            
			public TitleType GetTitleAt(int index)
			{
				return new TitleType(GetDomChildAt(NodeType.Element, "", "Title", index));
			}

			/// <summary>
			/// Same as GetTitleAt(0). With no Title child, the result depends on what GetDomChildAt
			/// does for a missing index.
			/// </summary>
			public TitleType GetTitle()
			{
				return GetTitleAt(0);
			}

			public void RemoveTitleAt(int index)
			{
				RemoveDomChildAt(NodeType.Element, "", "Title", index);
			}

			/// <summary>
			/// Removes index 0 until HasTitle is false, so every Title child goes; three Titles
			/// take three passes, and with none the loop body never runs.
			/// </summary>
			public void RemoveTitle()
			{
				while (HasTitle())
					RemoveTitleAt(0);
			}

			/// <summary>
			/// Does not check GetTitleMaxCount, so a second Title can be added even though the max
			/// is 1.
			/// </summary>
			public void AddTitle(TitleType newValue)
			{
				AppendDomElement("", "Title", newValue);
			}

			public void InsertTitleAt(TitleType newValue, int index)
			{
				InsertDomElementAt("", "Title", index, newValue);
			}

			public void ReplaceTitleAt(TitleType newValue, int index)
			{
				ReplaceDomElementAt("", "Title", index, newValue);
			}
		#endregion // Title accessor methods

		#region Response accessor methods
			/// <summary>
			/// Response accessors follow the Title pattern, with ResponseType wrapping each node
			/// and the same fixed bounds of 1.
			/// </summary>
			public int GetResponseMinCount() 
			{
				return 1;
			}
            
			public int GetResponseMaxCount() 
			{
				return 1;
			}
            
			public int GetResponseCount() 
			{
				return DomChildCount(NodeType.Element, "", "Response");
			}
            
			public bool HasResponse() 
			{
				return HasDomChild(NodeType.Element, "", "Response");
			}
            
			public ResponseType GetResponseAt(int index)
			{
				return new ResponseType(GetDomChildAt(NodeType.Element, "", "Response", index));
			}

			public ResponseType GetResponse()
			{
				return GetResponseAt(0);
			}

			public void RemoveResponseAt(int index)
			{
				RemoveDomChildAt(NodeType.Element, "", "Response", index);
			}

			/// <summary>
			/// Clears every Response child by repeatedly removing index 0 until none is left.
			/// </summary>
			public void RemoveResponse()
			{
				while (HasResponse())
					RemoveResponseAt(0);
			}

			public void AddResponse(ResponseType newValue)
			{
				AppendDomElement("", "Response", newValue);
			}

			public void InsertResponseAt(ResponseType newValue, int index)
			{
				InsertDomElementAt("", "Response", index, newValue);
			}

			public void ReplaceResponseAt(ResponseType newValue, int index)
			{
				ReplaceDomElementAt("", "Response", index, newValue);
			}
		#endregion // Response accessor methods

		#region Resolution accessor methods
			/// <summary>
			/// Resolution accessors mirror the Title ones, with ResolutionType wrapping each node
			/// and fixed bounds of 1 that are not enforced on add or insert.
			/// </summary>
			public int GetResolutionMinCount() 
			{
				return 1;
			}
            
			public int GetResolutionMaxCount() 
			{
				return 1;
			}
            
			public int GetResolutionCount() 
			{
				return DomChildCount(NodeType.Element, "", "Resolution");
			}
            
			public bool HasResolution() 
			{
				return HasDomChild(NodeType.Element, "", "Resolution");
			}
            
			public ResolutionType GetResolutionAt(int index)
			{
				return new ResolutionType(GetDomChildAt(NodeType.Element, "", "Resolution", index));
			}

			public ResolutionType GetResolution()
			{
				return GetResolutionAt(0);
			}

			public void RemoveResolutionAt(int index)
			{
				RemoveDomChildAt(NodeType.Element, "", "Resolution", index);
			}

			/// <summary>
			/// Clears every Resolution child by repeatedly removing index 0 until none is left.
			/// </summary>
			public void RemoveResolution()
			{
				while (HasResolution())
					RemoveResolutionAt(0);
			}

			public void AddResolution(ResolutionType newValue)
			{
				AppendDomElement("", "Resolution", newValue);
			}

			public void InsertResolutionAt(ResolutionType newValue, int index)
			{
				InsertDomElementAt("", "Resolution", index, newValue);
			}

			public void ReplaceResolutionAt(ResolutionType newValue, int index)
			{
				ReplaceDomElementAt("", "Resolution", index, newValue);
			}
		#endregion // Resolution accessor methods
		}
	}
