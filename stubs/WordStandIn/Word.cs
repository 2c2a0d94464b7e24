// Stand-in for Word: the part of Word's object model (Microsoft.Office.Interop.Word) that the add-ins call.
// The types are COM interfaces, as in Word, so that C# callers may leave out `ref` and optional arguments;
// WordDocument.cs implements them on an in-memory document.
using System.Runtime.InteropServices;

namespace Microsoft.Office.Interop.Word
{
    [ComImport, Guid("1c4f2dae-fc17-4ebc-a63c-f991b4bc6c47")]
    public interface _Application
    {
        Document ActiveDocument { get; }
        Documents Documents { get; }
        Selection Selection { get; }
    }

    [ComImport, Guid("b53e1536-1635-4866-8c38-feab833244fb")]
    public interface Application : _Application
    {
    }

    [ComImport, Guid("6bb6f2ae-5db9-41c6-9348-6201e13ba08a")]
    public interface Document
    {
        string Name { get; }
    }

    [ComImport, Guid("0c0e8a5d-2f0b-4f55-9a43-7d1e6b2a9c31")]
    public interface Documents
    {
        int Count { get; }
    }

    [ComImport, Guid("6eb2bc4f-d06d-4898-a038-01681bbfac7e")]
    public interface Selection
    {
        Range Range { get; }
        Comments Comments { get; }
        void TypeText(string Text);
    }

    [ComImport, Guid("279c3936-0948-44de-beb3-6bc097b3a98e")]
    public interface Range
    {
    }

    [ComImport, Guid("80e2460a-457e-478c-b2df-04dd99a155ce")]
    public interface Comments
    {
        Comment Add(Range Range, [Optional] ref object Text);
    }

    [ComImport, Guid("77bab09c-90f3-4c96-a852-0cf9e91f4d21")]
    public interface Comment
    {
    }
}
