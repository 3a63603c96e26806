using System.CodeDom.Compiler;
using System.ComponentModel.Design;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
namespace kiru.My
{
}
