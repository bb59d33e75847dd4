// Example: the caller's part of the calls that the server talking to the vending machines makes
// into the Business library (that server is not part of this code).
//   MachineServerExample <ip> <cardId> <pin> <job> <bin>   runs a vend's checks and records the vend
//   MachineServerExample <ip> --audit "<text>"             hands a machine's audit text to ProcessAudit
// <job> is the job keyed at the machine, its levels joined with ">" (e.g. "A>B"). <bin> is a bin
// number, or a part number that GetBinNumberUsingPartNum turns into one.
using System;
using System.Linq;
using PRIDALIN.KeeperCare.Business;
using PRIDALIN.KeeperCare.Domain;

namespace PRIDALIN.KeeperCare.Examples
{
    internal static class Program
    {
        private static int Main(string[] args)
        {
            if (args.Length == 3 && args[1] == "--audit")
            {
                return Audit(args[0], args[2]);
            }
            if (args.Length != 5)
            {
                Console.Error.WriteLine("usage: MachineServerExample <ip> <cardId> <pin> <job> <bin>");
                Console.Error.WriteLine("       MachineServerExample <ip> --audit \"<text>\"");
                return 2;
            }
            string ip = args[0], card = args[1], pin = args[2], job = args[3], bin = args[4];
            var machineBus = new MachineBus();
            var transactionBus = new TransactionBus();

            if (!Answer("IsMachineValid", machineBus.IsMachineValid(ip))) return 1;
            Console.WriteLine("GetMachineNo: " + machineBus.GetMachineNo(ip));
            foreach (var setting in machineBus.GetSettings(ip))
            {
                Console.WriteLine($"GetSettings: {setting.Key} = {setting.Value}");
            }
            Console.WriteLine("GetMultipleVendSetting: " + machineBus.GetMultipleVendSetting(ip));
            Console.WriteLine("GetJobNumAsPartNumSetting: " + machineBus.GetJobNumAsPartNumSetting(ip));
            Console.WriteLine("Remove first/last X digits - Barcode: " + machineBus.GetRemoveFirstXDigitsBarcodeSetting(ip)
                              + "/" + machineBus.GetRemoveLastXDigitsBarcodeSetting(ip));

            // The card reader's text is trimmed as the machine's settings say.
            int first = machineBus.GetRemoveFirstXDigitsCardSetting(ip), last = machineBus.GetRemoveLastXDigitsCardSetting(ip);
            Console.WriteLine($"Remove first/last X digits - Card: {first}/{last}");
            card = card.Substring(Math.Min(first, card.Length));
            card = card.Substring(0, Math.Max(card.Length - last, 0));

            if (!Answer("IsCardValid " + card, new CardBus().IsCardValid(ip, card))) return 1;
            if (!Answer("IsPINValid", new CardBus().IsPINValid(card, pin))) return 1;
            // Only a machine that checks its jobs refuses an unknown one; nothing here makes jobs,
            // AddJob below adds a job the first time a vend names it.
            string[] levels = job.Split('>');
            Console.WriteLine("IsJobValid: " + new JobBus().IsJobValid(levels.Length, levels[0], levels.ElementAtOrDefault(1), levels.ElementAtOrDefault(2)));
            Console.WriteLine("IsSupervisor: " + transactionBus.IsSupervisor(card));

            if (!bin.All(char.IsDigit))
            {
                bin = machineBus.GetBinNumberUsingPartNum(ip, bin).ToString();
                Console.WriteLine("GetBinNumberUsingPartNum: " + bin);
            }
            if (!Answer("IsGroupValid", transactionBus.IsGroupValid(ip, card, bin))) return 1;
            if (!Answer("IsLimitVendingValid", transactionBus.IsLimitVendingValid(ip, card, bin))) return 1;
            int limitNo = transactionBus.IsProductVendingLimitValid(ip, card, bin);
            if (!Answer("IsProductVendingLimitValid (limit reached: " + limitNo + ")", limitNo == 0)) return 1;

            int transactionNo = transactionBus.AddTransaction(ip, card, pin, bin);
            PRIDALINDataSetSingleton.GetInstance().AddTransactionJob(transactionNo, new JobBus().AddJob(job, ""));
            Console.WriteLine("AddTransaction: transaction " + transactionNo);
            return 0;
        }

        private static bool Answer(string check, bool ok)
        {
            Console.WriteLine($"{check}: {ok}");
            if (!ok)
            {
                Console.WriteLine("vend refused");
            }
            return ok;
        }

        private static int Audit(string ip, string text)
        {
            var machineBus = new MachineBus();
            int machineNo = machineBus.GetMachineNo(ip);
            Console.WriteLine("GetMachineNo: " + machineNo);
            machineBus.ProcessAudit(machineNo, text);

            // ProcessAudit writes the bins straight to the database: reload them, then print the
            // inventory messages of the bins the audit named.
            PRIDALINDataSetSingleton.GetInstance().Fill_MachineBins();
            var bins = text.Split('\r').Select(line => line.Split('*')).Where(f => f.Length > 3 && f[0] == "MA5").Select(f => f[3]);
            foreach (string message in machineBus.GetInventoryMsgs(machineNo).Where(m => bins.Contains(m.Split('*')[1])))
            {
                Console.Write(message.Replace("\r", ""));
            }
            return 0;
        }
    }
}
