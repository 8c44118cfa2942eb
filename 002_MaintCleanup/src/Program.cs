namespace MaintCleanup
{
    static class Program
    {
        static void Main() => MaintCleanup.Main.Start();
    }
}
