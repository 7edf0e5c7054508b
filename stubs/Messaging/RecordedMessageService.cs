// Stands in for the e-mail and SMS sending of the account pages (ASP.NET Identity's EmailService and
// SmsService): these machines have no mail or SMS gateway, so each message that would be sent is
// recorded as one text file under ~/App_Data/Messages (channel, destination, subject, body), where a
// person or a test reads the confirmation, reset or phone code back.
using System;
using System.IO;
using System.Threading.Tasks;
using System.Web;
using Microsoft.AspNet.Identity;

public class RecordedMessageService : IIdentityMessageService
{
    readonly string channel;

    public RecordedMessageService(string channel) { this.channel = channel; }

    public static string Folder => Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data", "Messages");

    public Task SendAsync(IdentityMessage message)
    {
        Directory.CreateDirectory(Folder);
        string file = Path.Combine(Folder, DateTime.Now.ToString("yyyyMMdd-HHmmssfff") + "-" + channel + "-" + Guid.NewGuid().ToString("N") + ".txt");
        File.WriteAllText(file, "Channel: " + channel + "\nTo: " + message.Destination + "\nSubject: " + message.Subject + "\n\n" + message.Body + "\n");
        return Task.FromResult(0);
    }
}
