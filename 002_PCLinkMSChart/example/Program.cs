using System;
using PCLinkMSChart;

// Prints the hour and the minute that PublicFunction reads from a time text and its pattern:
//   mono PCLinkMSChart.Example.exe "07:45" "HH:mm"
class Program
{
    static int Main(string[] args)
    {
        if (args.Length != 2)
        {
            Console.Error.WriteLine("usage: PCLinkMSChart.Example.exe TIME PATTERN");
            return 2;
        }
        Console.WriteLine("hour " + PublicFunction.transOSTime_Hour(args[0], args[1]));
        Console.WriteLine("minute " + PublicFunction.transOSTime(args[0], args[1]));
        return 0;
    }
}
