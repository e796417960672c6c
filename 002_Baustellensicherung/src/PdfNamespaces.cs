// Several forms import MigraDoc namespaces but use nothing from them; the application document is
// written with PDFsharp (BescheidPdf.cs), and no package of a usable licence serves these names.
// The empty declarations let those using lines resolve.
namespace MigraDoc.DocumentObjectModel { }
namespace MigraDoc.DocumentObjectModel.Tables { }
namespace MigraDoc.DocumentObjectModel.Shapes { }
namespace MigraDoc.Rendering { }
