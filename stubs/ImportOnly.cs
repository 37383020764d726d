// Stand-ins for namespaces of the framework the program was written on (not in this repository)
// that the program only imports (alphaFrameWork.Tools, templates.Data_Classes,
// templates.DataGridViewA, templates.Controles, templates.Forms.Complex, lib): one small type each,
// so that the using lines stand. The program uses nothing from them.
namespace alphaFrameWork.Tools { public static class ToolsMarker { } }
namespace templates.Data_Classes { public static class DataClassesMarker { } }
namespace templates.DataGridViewA { public static class DataGridViewAMarker { } }
namespace templates.Controles { public static class ControlesMarker { } }
namespace templates.Forms.Complex { public static class ComplexMarker { } }
namespace lib { public static class LibMarker { } }
