// Stands in for the DevComponents DotNetBar control suite: namespaces that the forms name in usings
// without using a type of them. Each holds one internal marker so that the namespace exists.
namespace DevComponents.DotNetBar.SuperGrid { internal static class EspacioDeNombres { } }
namespace DevComponents.DotNetBar.SuperGrid.Style { internal static class EspacioDeNombres { } }
namespace DevComponents.DotNetBar.Metro { internal static class EspacioDeNombres { } }
namespace DevComponents.Editors.Enumeration { internal static class EspacioDeNombres { } }
namespace DevComponents.Tree { internal static class EspacioDeNombres { } }
