/*
 * Values 0 to 2, so an unset value reads as ssUnknown.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [Guid("400251C8-CF65-4418-9B85-F4C255770C06")]
    public enum ServiceStatusEnum
   {
      ssUnknown,
      ssRunning,
      ssStopped
   }
}
