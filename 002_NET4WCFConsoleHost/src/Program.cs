/*
 * Hosts one service class that implements two contracts on an HTTP and a TCP base address. It
 * opens the host, prints each endpoint's address, binding and contract, then waits for Enter
 * before closing.
 */
using System;
using System.ServiceModel;

namespace NET4_WCFConsoleHost
{
    class Program
    {
        static void Main(string[] args)
        {
            Console.WriteLine("WCF 4.0 Default Endpoint Demo");

            Type t = typeof(GreetingService);
            ServiceHost host = new ServiceHost(t, new Uri("http://localhost:8080/helloworld"), new Uri("net.tcp://localhost:8081/helloworld"));

            // When no endpoints are configured, WCF 4 adds default endpoints on Open, one per base
            // address and contract, so two addresses times two contracts gives four.
            host.Open();

            foreach (var se in host.Description.Endpoints)
            {
                Console.WriteLine("A: {0}, B: {1}, C: {2}", se.Address, se.Binding.Name, se.Contract.Name);
            }

            Console.WriteLine("Warte...");
            Console.ReadLine();

            // This is reached only after Enter is pressed; until then the endpoints stay open.
            host.Close();
        }
    }

    [ServiceContract]
    public interface IHello
    {
        [OperationContract]
        void SayHello(string name);
    }

    [ServiceContract]
    public interface IGoodbye
    {
        [OperationContract]
        void SayGoodbye(string name);
    }

    public class GreetingService : IHello, IGoodbye
    {
        public void SayHello(string name)
        {
            Console.WriteLine("Hello {0}", name);
        }

        public void SayGoodbye(string name)
        {
            Console.WriteLine("Goodbye {0}", name);
        }
    }


}
