// The PDF libraries that these namespaces belong to are not part of the build yet; the empty
// declarations let the using lines of the forms resolve until the application document is written.
namespace MigraDoc.DocumentObjectModel { }
namespace MigraDoc.DocumentObjectModel.Tables { }
namespace MigraDoc.DocumentObjectModel.Shapes { }
namespace MigraDoc.Rendering { }
namespace PdfSharp.Pdf { }
namespace PdfSharp.Pdf.IO { }
namespace PdfSharp.Drawing { }
