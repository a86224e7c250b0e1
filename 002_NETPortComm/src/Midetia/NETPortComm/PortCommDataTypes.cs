using System;
using System.Net.Sockets;


/// <summary>
/// NETPortComm Library
/// </summary>
namespace Midetia.NETPortComm
{
	/// <summary>
	/// Enum used to define the communication protocol.
	/// </summary>
	public enum SOCKET_TYPE
	{
		/// <summary>
		/// UDP Communication.
		/// </summary>
		S_IPPROTO_UDP	= 17,				
		/// <summary>
		/// TCP Communication.
		/// </summary>
		S_IPPROTO_TCP	= 6					
	};


	/// <summary>
	/// Defines the type of event notified.
	/// </summary>
	public enum StatusEventType
	{
		/// <summary>
		/// Asyncronous event generated when the device goes offline.
		/// </summary>
		Event_Device_off = 1				
	}
}
