namespace RDPFileLib.Example
{
    using System;
    using System.IO;
    using System.Linq;
    using System.Text;

    /// <summary>
    /// Sends a file to the client machine, reads its properties, fetches it back, lists the client
    /// folder, signs a few bytes and deletes the file.
    /// </summary>
    internal static class Program
    {
        private static void Main()
        {
            // Mono writes the console in ASCII where the system has no Polish locale.
            Console.OutputEncoding = new UTF8Encoding(false);

            IRDPFile rdp = new RDPFile();

            string local = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
            File.WriteAllText(local, "Paragon nr 1: 3 x chleb 4,50 zł", Encoding.UTF8);

            rdp.SaveFileToRemoteClient("paragon.txt", local);
            Console.WriteLine("Wysłano: {0} -> paragon.txt", local);

            var fp = rdp.GetFileProperties("paragon.txt");
            Console.WriteLine("Właściwości: {0}, {1} B, zmieniony {2}, tylko do odczytu: {3}", fp.FilePath, fp.FileSize, fp.DateMod, fp.IsReadonly);

            string back = local + ".pobrany";
            rdp.UploadFileFromRemoteClient("paragon.txt", back);
            Console.WriteLine("Pobrano: {0} ({1})", File.ReadAllText(back, Encoding.UTF8),
                File.ReadAllBytes(back).SequenceEqual(File.ReadAllBytes(local)) ? "zgodny" : "różny");

            Console.WriteLine("Pliki klienta:");
            foreach (string file in rdp.GetFiles("", "*.txt"))
                Console.WriteLine("  " + file);

            byte[] toSign = Encoding.UTF8.GetBytes("do podpisu");
            byte[] signed = rdp.Sign(toSign);
            Console.WriteLine("Podpisano {0} B -> {1} B, podpis: {2}", toSign.Length, signed.Length,
                Encoding.UTF8.GetString(signed, toSign.Length, signed.Length - toSign.Length).Trim());

            rdp.DeleteFile("paragon.txt");
            Console.WriteLine("Usunięto paragon.txt, istnieje: {0}", rdp.FileExist("paragon.txt"));

            File.Delete(local);
            File.Delete(back);
        }
    }
}
