/*
 * Each test loads the same stored job text into its own XmlDocument, wraps the Project element in
 * the generated classes and works through them, so no state passes between tests. They check typed
 * reads, edits landing in the shared DOM, new child wrappers being moved into the job's document,
 * a copy through a fresh CaltaDorType surviving a save and load, and lenient simple-value parsing
 * with range checks.
 */
using System;
using System.Xml;
using Altova.Types;
using CaltaDor;
using Xunit;

namespace CaltaDor.Tests
{
	/// <summary>
	/// The contract model: a job's XML as the data store keeps it (Projects.Content: a wrapper
	/// element whose first child is the Project) read the way ProjectStore.GetProject reads it.
	/// </summary>
	public class ContractModelTests
	{
		/// <summary>
		/// The test at 442 compares this text with the document's OuterXml, so it has to be in the
		/// exact form XmlDocument writes: double-quoted attributes, "&amp;amp;" escaped, and empty
		/// elements as "&lt;X /&gt;".
		/// </summary>
		const string StoredContent =
			"<Dummy><Project ProjectID=\"P-17\" OutputDirectory=\"/srv/jobs/P-17\">" +
			"<Contract Reference=\"REF 001\" GUID=\"a1b2\" LastEdited=\"2021-03-04T10:11:12\" IsDemoJob=\"false\" IsRecallable=\"1\">" +
			"<Works><CompanyName>Riverside School &amp; Hall</CompanyName></Works>" +
			"<ContractForm><FormOfContractType>SBC</FormOfContractType></ContractForm>" +
			"<IssuedForms /><DraftForms />" +
			"</Contract></Project></Dummy>";

		/// <summary>
		/// The document comes back as well, so tests can wrap the same nodes again and check which
		/// document a node belongs to. The Project is the wrapper element's first child.
		/// </summary>
		static ProjectType Load(out XmlDocument doc)
		{
			doc = new XmlDocument();
			doc.LoadXml(StoredContent);
			return new ProjectType(doc.DocumentElement.FirstChild);
		}

		[Fact]
		public void StoredJobLoadsReadsAndWritesBackUnchanged()
		{
			XmlDocument doc;
			ProjectType project = Load(out doc);
			ContractType contract = project.GetContract();

			Assert.Equal("P-17", project.GetProjectID().Value);
			Assert.Equal("/srv/jobs/P-17", project.GetOutputDirectory().ToString());
			Assert.Equal("REF 001", contract.GetReference().ToString());
			Assert.Equal("Riverside School & Hall", contract.GetWorks().GetCompanyName().ToString());
			Assert.Equal("SBC", contract.GetContractForm().GetFormOfContractType().ToString());
			Assert.False(contract.GetIsDemoJob().Value);
			Assert.True(contract.GetIsRecallable().Value);
			Assert.Equal(new DateTime(2021, 3, 4, 10, 11, 12), contract.GetLastEdited().Value);
			Assert.False(contract.HasIsArchivedJob());
			// Only that a throw happens is checked, not its type.
			Assert.ThrowsAny<Exception>(() => contract.GetIsArchivedJob());
			Assert.Equal(0, contract.GetDraftForms().GetArchitectsInstructionCount());

			// Read-only getters must leave the DOM as it was loaded.
			Assert.Equal(StoredContent, project.getDOMNode().OwnerDocument.OuterXml);
		}

		[Fact]
		public void FieldsChangeInPlace()
		{
			XmlDocument doc;
			ProjectType project = Load(out doc);
			ContractType contract = project.GetContract();

			contract.RemoveReference();
			contract.AddReference(new SchemaString("REF 002"));
			// As ProjectStore stamps a saved job: the time of day alone.
			contract.RemoveLastEdited();
			DateTime now = DateTime.Now;
			// The text holds a time of day only. It fails XmlConvert, and DateTime.TryParse then
			// supplies today's date, which 464 checks.
			contract.AddLastEdited(new SchemaDateTime(now.ToLongTimeString()));
			contract.GetWorks().RemoveCompanyName();
			contract.GetWorks().AddCompanyName(new SchemaString("Hill Farm"));

			// A second wrapper over the same node shows the edits went into the DOM itself rather
			// than into the first wrapper.
			ProjectType reread = new ProjectType(doc.DocumentElement.FirstChild);
			Assert.Equal("REF 002", reread.GetContract().GetReference().Value);
			DateTime edited = reread.GetContract().GetLastEdited().Value;
			Assert.Equal(now.Date, edited.Date);
			// Times are compared as long-time strings because the stored text has no fraction of a
			// second, so now's milliseconds are lost.
			Assert.Equal(now.ToLongTimeString(), edited.ToLongTimeString());
			Assert.Equal("<Works><CompanyName>Hill Farm</CompanyName></Works>",
				reread.GetContract().GetWorks().getDOMNode().OuterXml);
		}

		[Fact]
		public void AddedChildIsEditedThroughItsWrapperAndRemoves()
		{
			XmlDocument doc;
			ProjectType project = Load(out doc);
			FormLibType drafts = project.GetContract().GetDraftForms();

			// A wrapper made this way starts in a document of its own. Adding it must re-point it
			// at the copy made in the job's document, so the later adds at 480 and 481 land in the
			// stored tree, as 483 checks.
			ArchitectsInstructionType ai = new ArchitectsInstructionType();
			drafts.AddArchitectsInstruction(ai);
			// The caller goes on filling the wrapper after adding it, as the editors do.
			ai.AddSeqNumber(new SchemaLong(3));
			ai.AddIsIssued(new SchemaBoolean(false));

			Assert.Same(doc, ai.getDOMNode().OwnerDocument);
			ArchitectsInstructionType stored = project.GetContract().GetDraftForms().GetArchitectsInstructionAt(0);
			Assert.Equal(3L, stored.GetSeqNumber().Value);
			Assert.Equal("<ArchitectsInstruction><SeqNumber>3</SeqNumber><IsIssued>false</IsIssued></ArchitectsInstruction>",
				stored.getDOMNode().OuterXml);

			drafts.RemoveArchitectsInstructionAt(0);
			Assert.False(drafts.HasArchitectsInstruction());
			// GetDomChildAt throws this exact type when no child exists at the index.
			Assert.Throws<IndexOutOfRangeException>(() => drafts.GetArchitectsInstructionAt(0));
		}

		[Fact]
		public void DemoJobContentRoundTripsThroughAFreshDocument()
		{
			// CheckInProject's path for demo and converted jobs: the project is copied into a new
			// CaltaDorType and that document's XML is stored.
			XmlDocument doc;
			ProjectType project = Load(out doc);
			// The fresh CaltaDorType has its own document. AddProject copies the project into it,
			// and 507 shows nothing is lost after reloading the XML text.
			CaltaDorType temp = new CaltaDorType();
			temp.AddProject(new ProjectType(project.getDOMNode()));
			string stored = temp.getDOMNode().OuterXml;

			XmlDocument back = new XmlDocument();
			back.LoadXml(stored);
			Assert.Equal(project.getDOMNode().OuterXml, back.DocumentElement.FirstChild.OuterXml);
			Assert.Equal("REF 001", new ProjectType(back.DocumentElement.FirstChild).GetContract().GetReference().Value);
		}

		[Fact]
		public void SimpleValuesParseLenientlyAndKeepTheirText()
		{
			// Empty text does not parse, so Value stays 0 and ToString gives back the raw text.
			Assert.Equal(0L, new SchemaLong("").Value);
			Assert.Equal("", new SchemaLong("").ToString());
			Assert.Equal("n/a", new SchemaLong("n/a").ToString());
			Assert.Equal(0m, new SchemaDecimal("abc").Value);
			Assert.Equal("abc", new SchemaDecimal("abc").ToString());
			// NumberStyles.Number allows thousands separators, so the invariant parse reads
			// 1250.50. Decimal keeps its two-place scale, so the text written back is "1250.50".
			Assert.Equal("1250.50", new SchemaDecimal("1,250.50").ToString());
			Assert.Equal("12.5", new SchemaDecimal(12.5m).ToString());
			Assert.True(new SchemaBoolean("1").Value);
			Assert.Equal("true", new SchemaBoolean("True").ToString());
			Assert.Equal("false", new SchemaBoolean(false).ToString());
			// "yes" is neither 1/0 nor true/false, so the raw text is kept.
			Assert.Equal("yes", new SchemaBoolean("yes").ToString());
			Assert.Equal(14, new SchemaInt("14").Value);
			Assert.Equal("garbage", new SchemaDateTime("garbage").ToString());
			Assert.Equal("2021-03-04T10:11:12", new SchemaDateTime("2021-03-04T10:11:12").ToString());
		}

		[Fact]
		public void RangeChecksUseCompareTo()
		{
			new AmountType("0");
			Assert.Equal("Out of range", Assert.ThrowsAny<Exception>(() => new AmountType("-0.01")).Message);
			new VATRateType("100");
			Assert.Equal("Out of range", Assert.ThrowsAny<Exception>(() => new VATRateType("100.5")).Message);
			// Text with no number in it has nothing to compare, so it stands as it came.
			Assert.Equal("", new AmountType("").ToString());
			// The values are compared as numbers: 2 is less than 10, though the text "2" sorts
			// after "10".
			Assert.True(new SchemaLong("2").CompareTo(new SchemaLong("10")) < 0);
		}
	}
}
