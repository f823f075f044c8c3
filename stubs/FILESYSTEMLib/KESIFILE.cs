// Stands in for the page file type library (FILESYSTEMLib): the members of a page file (KESIFILE) that 089 calls.
// Its sections, pages, marks and bookmarks are dispatch objects that the callers reach late-bound.
namespace FILESYSTEMLib
{
    public interface KESIFILE
    {
        string fileName { get; set; }
        string TempFileName { get; set; }
        string Tag { get; set; }
        object RootSection { get; }
        object LastPageBookmark { get; }
        /// <summary>The marks of one kind, by name (BookMark, linksource, linkdest, ImageLink, TextNote).</summary>
        object Marks(string name);
        object Bookmarks(int index);
        object FindSectionByFullName(string fullName);
        object FindPageByFullName(string fullName);
        int GetNamedImageIndex(string name);
        void AddNamedImage(string name, string imageFile);
        void SaveFile();
        void Flush();
        void Close();
    }
}
