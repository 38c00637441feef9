// Stand-in for setupsmartprint.exe, the virtual printer's installer (outside code, not here), which the
// first-run screen's 安装虚拟打印机 and Tools > 虚拟打印 > 安装/卸载 start beside ZenroRel.exe. There is no
// printer to install here: it installs nothing and ends.
static class Program
{
    static void Main()
    {
    }
}
