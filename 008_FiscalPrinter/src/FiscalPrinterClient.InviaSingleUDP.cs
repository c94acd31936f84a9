/*
 * Sends one command to a fiscal printer over UDP and runs the whole exchange until it reaches an
 * outcome, returning true only when it ends on a "00" reply. Each round completes the command
 * through CompletaSF20, sends an ENQ byte and waits for a one-byte ACK, then sends the command and
 * collects datagrams until one ends with ETX (0x03), and finally ACKs the reply and branches on
 * its two-character code. Depending on that code the loop ends, resends the caller's command, or
 * first sends a "?/" check and resends only after the check answers "00". Commands starting "-/"
 * and "5/" get extra timeout recovery, and reply codes 75 and 74 drive a resend sequence held in
 * MemoComandoReso. The outcome text is left in RispostaSingleCMD, while Pstatus, PostAction, the
 * wait flags and the reply buffers are shared fields written along the way.
 */
using System;
using System.Text;

namespace FiscalPrinter
{
	public partial class FiscalPrinterClient
	{
		/// <summary>
		/// Every failure path returns false, including the cRTinatt and cRispok replies, whose
		/// reply text is still placed in RispostaSingleCMD for the caller.
		/// </summary>
		private bool InviaSingleUDP(string cComando)
		{
			// bComandoDiCheck makes the next round send "?/" instead of the command;
			// bComandoRiuscito is set on that check round so that a later "00" resends the
			// caller's command instead of ending the call.
			bool bComandoDiCheck = false;
			// Continua drives the outer loop of rounds; TimeoutInvioMsgPosting records that the
			// current wait ran out of time.
			bool bComandoRiuscito = false, Continua = false, TimeoutInvioMsgPosting = false;
			// iCountEnq counts ENQ retries after NAK and, for "-/" and "5/", is also counted down
			// on ENQ timeouts; iCountCmd is one budget shared by NAK, busy, paper, door, display
			// and PostAction retries.
			int iCountEnq = 0, iCountCmd = 0;
			// Single-byte ASCII ENQ (0x05) and ACK (0x06).
			byte[] bEnq = { 0x05 }, bAck = { 0x06 };
			TimeSpan ts;
			DateTime dataOra, ora;
			int iRetryEnq = 0, iRetryCmd = 0;
			// Fatto keeps the current ENQ or command loop running; Fatto2 says whether the round
			// may go on to its next phase, and its last value is the return value.
			bool Fatto = false;
			bool Fatto2 = true;
			// Marks that a "?/" check was sent after a timeout on "5/", so the check's "00" is
			// judged by Pstatus.Fiscal.TROpen instead of by a plain resend.
			bool StoInRESOclose = false;
			// One-shot budgets: iCountTimeoutCmd gives "-/" one full new round after a command
			// timeout, iCountTimeoutEnq gives "5/" one status check after a command timeout.
			int iCountTimeoutEnq = 0, iCountTimeoutCmd = 0;
			// When true, an ENQ timeout is retried instead of ending the call; it is only set
			// after a command timeout on "-/" or "5/".
			bool RitentaEnq = false;

			// Keeps the caller's command, because cComando is later overwritten with the completed
			// text, "?/" or "@/1/1//1/1///0/".
			string cCommandFS20P = cComando;

			if (TimeoutReply == 0L)
			{
				// Zero is treated as unset; the default is written back to the field, so later
				// calls also see 15000 ms.
				TimeoutReply = 15000L;
			}
			// Local copies let the 74 and 75 paths shorten them to 7000 ms without touching
			// TimeoutReply; a value of zero or below skips the time check, so that wait only ends
			// on a reply.
			long lTimeOutEnq = TimeoutReply;
			long lTimeOutCmd = TimeoutReply;
			iRetryCmd = MaxRetryCMD;
			iRetryEnq = MaxRetryENQ;
			iCountCmd = 0;
			iCountEnq = 0;

			// Gestisco Comando di invio a stampante ENQ e parametri
			if (cComando.Length > 1)
			{
				// A "-/" command gets a 15 s command timeout whatever TimeoutReply is, one extra
				// round after a command timeout, and sets StoInRESOopen, a field that persists
				// into later calls.
				if ((cComando).Substring(0, 2) == "-/")
				{
					iCountTimeoutCmd = 1;
					RitentaEnq = false;
					lTimeOutCmd = 15000L;
					// Starting at 4 leaves fewer NAK retries: with MaxRetryENQ 5 the first NAK
					// raises the count to 5 and the second ends the call; it also allows four ENQ
					// timeout retries counted down in the RitentaEnq branch.
					iCountEnq = 4;
					StoInRESOopen = true;
				}
				else if ((StoInRESOopen) && (cComando).Substring(0, 2) == "5/")
				{
					// "5/" is only handled here when an earlier "-/" left StoInRESOopen set;
					// clearing it means only the first "5/" after a "-/" gets the status-check
					// recovery.
					StoInRESOopen = false;
					StoInRESOclose = false;
					iCountTimeoutEnq = 1;
					lTimeOutCmd = 15000L;
					iCountEnq = 4;
				}
			}


			// Cleared on every call so the 75 and 74 handling sees only a RESO command memorized
			// during this call.
			MemoComandoReso = string.Empty;
			string cComando_Compare = string.Empty;
			if (cComando.Length > 1)
			{
				// Taken from the caller's command, so the 74 and 75 branches stay tied to "-/"
				// even while cComando holds another command.
				cComando_Compare = cComando.Substring(0, 2);
			}

			// Grants a single ENQ timeout retry right after the memorized RESO command is resent.
			bool RitentaEnqRESO = false;

			Continua = true;

			while (Continua)
			{

				if (bComandoDiCheck == false)
				{
					bComandoRiuscito = false;
					ScriviLog(2, "Elaboro comando <" + cComando + ">");
				}
				else
				{
					// Check round: bComandoRiuscito true means a "00" reply to "?/" triggers a
					// resend of cCommandFS20P rather than a successful return.
					bComandoDiCheck = false;
					bComandoRiuscito = true;
					cComando = "?/";
					ScriviLog(2, "Invio Comando di Check '?/'");
				}

				// These wait flags are fields, so they are reset at the start of each round before
				// any send.
				WaitRispostaUDP = false;
				WaitRispostaComandoUDP = false;

				if (cComando.Length > 0)
				{
					// se è presente il carattere "/" non va riaggiunto in coda

					if (cComando.Substring(cComando.Length - 1, 1) != "/")
					{
						// For example "?" becomes "?/", while "?/" is left as it is.
						cComando = cComando + "/";
					}

					// richiama sub completa comando 
					CompletaSF20(cComando);
					// CompletaSF20 leaves its result in the ComandoSF20 field, which is read
					// straight after, so the two calls must stay in this order.
					cComando = ComandoSF20;

					byte[] sendBytes = Encoding.Default.GetBytes(cComando);

					// Any exception from the socket or from reply parsing jumps to the catch,
					// which ends the call with false.
					try
					{
						// su indirizzo ip definito via parametri....
						RXUdpClient.Connect(TCPAddress, TCPPort);

						// invio il primo comando di controllo stampante ENQ
						Fatto = true;

						// Repeats ENQ until an ACK arrives or a retry or timeout path clears
						// Fatto.
						while (Fatto)
						{
							Fatto2 = true;
							TimeoutInvioMsgPosting = false;

							WaitRispostaUDP = true;
							RXbufferUDP = string.Empty;

							// Pstatus is cleared before every send and CmdSent records what is
							// being sent.
							ClearPstatus(out Pstatus);

							Pstatus.CmdSent = "ENQ";

							// The timeout is measured from this moment, just before the ENQ goes
							// out.
							dataOra = DateTime.Now;
							RXUdpClient.Send(bEnq, 1);

							// attendo risposta a ENQ
							while (WaitRispostaUDP == true)
							{
								// Polls Available in a tight loop without sleeping; only one
								// datagram is read per ENQ.
								if (RXUdpClient.Available > 0)
								{
									byte[] receiveBytes = RXUdpClient.Receive(ref RemoteIpEndPoint);
									RXbufferUDP = Encoding.Default.GetString(receiveBytes);

									// Only a one-byte datagram can be ACK or NAK; any other byte
									// or any longer datagram is recorded as "ERR", and every reply
									// ends the wait.
									if (RXbufferUDP.Length == 1)
									{
										if ((RXbufferUDP).Substring(0, 1) == Convert.ToChar(0x15).ToString())
										{
											RispostaUDP = "NAK";
											WaitRispostaUDP = false;
										}
										else if ((RXbufferUDP).Substring(0, 1) == Convert.ToChar(0x06).ToString())
										{
											RispostaUDP = "ACK";
											WaitRispostaUDP = false;
										}
										else
										{
											RispostaUDP = "ERR";
											WaitRispostaUDP = false;
										}
									}
									else
									{
										RispostaUDP = "ERR";
										WaitRispostaUDP = false;
									}
								}

								if (lTimeOutEnq > 0L)
								{
									ora = DateTime.Now;
									ts = ora.Subtract(dataOra);
									// Elapsed milliseconds are rebuilt from Minutes, Seconds and
									// Milliseconds; for example 0:00:15.000 gives 15000, which
									// meets the 15000 ms default.
									if (((ts.Minutes * 60 * 1000) + (ts.Seconds * 1000) + ts.Milliseconds) >= lTimeOutEnq)
									{
										WaitRispostaUDP = false;
										WaitRispostaComandoUDP = false;
										// Clearing RispostaUDP keeps a timeout from being taken as
										// NAK or ERR below, so it reaches the timeout branch.
										RispostaUDP = string.Empty;
										TimeoutInvioMsgPosting = true;
									}
								}
							}
							// ricevuto ACK per ENQ e NAK ( o Vuoto o errore )
							if ((RispostaUDP == "NAK") || (RispostaUDP == "ERR"))
							{
								ScriviLog(2, "Risposta NAK o ERR su invio ENQ. Tentativo " + iCountEnq.ToString().Trim() + " di " + iRetryEnq.ToString().Trim());
								// For an ordinary command iCountEnq starts at 0; with MaxRetryENQ
								// 3 the counts go 0, 1, 2, 3, so four ENQs are sent before the
								// call gives up.
								if (iCountEnq >= iRetryEnq)
								{
									RispostaSingleCMD = "Massimo numero tentativi (" + iRetryEnq.ToString().Trim() + ") di invio ENQ";
									ScriviLog(2, "Raggiunto massimo numero tentativi (" + iRetryEnq.ToString().Trim() + ") di invio ENQ");
									Continua = false;
									Fatto = false;
									Fatto2 = false;
								}
								else
								{
									iCountEnq = iCountEnq + 1;
									System.Threading.Thread.Sleep(50);
								}
							}
							else if (TimeoutInvioMsgPosting == true)
							{
								// Only taken once after the memorized RESO resend; the flag is
								// cleared so a second timeout falls to the branches below.
								if (RitentaEnqRESO == true)
								{
									// prima ancora del recupero fiscal status timeout sul primo invio ENQ, reinvio comando di RESO
									RitentaEnqRESO = false;
									ScriviLog(2, "Timeout su invio ENQ per reinvio comando di RESO. Reinvio ENQ");
									System.Threading.Thread.Sleep(50);
								}
								else if (RitentaEnq == false)
								{
									// Timeout altri comandi su primo ENQ
									TimeoutInvioMsgPosting = false;
									RispostaSingleCMD = "Timeout su invio ENQ";
									ScriviLog(2, "Timeout su invio ENQ");
									Continua = false;
									Fatto = false;
									Fatto2 = false;
								}
								else
								{
									// Counts down from 4, so the log shows attempts 1 to 4; NAKs
									// in between raise the count and so add attempts, and reaching
									// 0 ends the call.
									if (iCountEnq == 0)
									{
										RitentaEnq = false;
										TimeoutInvioMsgPosting = false;
										RispostaSingleCMD = "Timeout su invio ENQ";
										ScriviLog(2, "Timeout su invio ENQ");
										Continua = false;
										Fatto = false;
										Fatto2 = false;
									}
									else
									{
										iCountEnq = iCountEnq - 1;
										ScriviLog(2, "Timeout su invio ENQ per reinvio comando di RESO. Reinvio ENQ - tentativo " + (4 - iCountEnq).ToString().Trim());
										System.Threading.Thread.Sleep(50);
									}
								}
							}
							else
							{
								// risposta ACK
								Fatto = false;
								// ACK received: leave the ENQ loop and go on to send the command.
								Fatto2 = true;
								ScriviLog(2, "Cassa collegata OK, invio comando");
							}
						}

						// The command is only sent when ENQ was acknowledged in this round.
						if (Fatto2)
						{
							Fatto = true;

							while (Fatto)
							{
								WaitRispostaUDP = true;
								// WaitRispostaUDP waits for the ACK and WaitRispostaComandoUDP for
								// the full reply; the loop below runs until both are cleared.
								WaitRispostaComandoUDP = true;

								RXbufferUDP = string.Empty;

								ClearPstatus(out Pstatus);

								Pstatus.CmdSent = cComando;

								// scrivo byte in socket
								dataOra = DateTime.Now;

								// The same bytes are resent on NAK retries within this round; a
								// new round re-encodes whatever cComando then holds.
								RXUdpClient.Send(sendBytes, sendBytes.Length);

								TimeoutInvioMsgPosting = false;

								while ((WaitRispostaUDP == true) || (WaitRispostaComandoUDP == true))
								{

									// attendo Risposta di ACK o Nak o Comando
									if (RXUdpClient.Available > 0)
									{
										byte[] receiveBytes = RXUdpClient.Receive(ref RemoteIpEndPoint);
										// Datagrams are appended because a reply may span several;
										// it counts as complete only when the last character is
										// ETX.
										RXbufferUDP = RXbufferUDP + Encoding.Default.GetString(receiveBytes);

										if ((RXbufferUDP).Substring(RXbufferUDP.Length - 1, 1) == Convert.ToChar(0x03).ToString().Trim())
										{
											// ho ricevuto risposta a comando

											if ((RXbufferUDP).Substring(0, 1) == Convert.ToChar(0x06).ToString().Trim())
											{
												// contiene ack
												RispostaUDP = "ACK";
												WaitRispostaUDP = false;
												RXbufferUDP = RXbufferUDP.Substring(1);
											}

											// imposto risposta comando. Eseguo Parsing risposta comando eliminando caratteri di controllo finale "-" e BCB a tre cifre
											RispostaComandoUDP = RXbufferUDP;
											RispostaComandoUDP = RispostaComandoUDP.Substring(1);
											// Example: buffer ACK + one lead character +
											// "00ABCDEF" + "12" + ETX; the ACK is stripped above,
											// Substring(1) drops the lead character and the last
											// three characters go, leaving "00ABCDEF".
											RispostaComandoUDP = RispostaComandoUDP.Substring(0, RispostaComandoUDP.Length - 3);

											RXbufferUDP = string.Empty;
											RispostaUDP = string.Empty;
											WaitRispostaUDP = false;
											WaitRispostaComandoUDP = false;
										}
										else if ((RXbufferUDP).Substring(0, 1) == Convert.ToChar(0x06).ToString().Trim())
										{
											// A lone ACK ends only the ACK wait; the loop keeps
											// waiting for the reply and strips the ACK so a reply
											// in the same datagram stays in the buffer.
											RispostaUDP = "ACK";
											WaitRispostaUDP = false;

											if (RXbufferUDP.Length == 1)
											{
												RXbufferUDP = string.Empty;
											}
											else
											{
												RXbufferUDP = RXbufferUDP.Substring(1);
											}
										}
										else if ((RXbufferUDP).Substring(0, 1) == Convert.ToChar(0x15).ToString().Trim())
										{
											// gestisce il NAK
											RispostaUDP = "NAK";
											// NAK ends both waits and is handled below as a
											// command retry.
											WaitRispostaUDP = false;
											WaitRispostaComandoUDP = false;
											RXbufferUDP = string.Empty;
										}
									}

									if (lTimeOutCmd > 0L)
									{
										ora = DateTime.Now;
										ts = ora.Subtract(dataOra);
										// Measured from the command send; a lone ACK does not
										// restart the clock.
										if (((ts.Minutes * 60 * 1000) + (ts.Seconds * 1000) + ts.Milliseconds) >= lTimeOutCmd)
										{
											WaitRispostaUDP = false;
											WaitRispostaComandoUDP = false;
											RXbufferUDP = string.Empty;
											TimeoutInvioMsgPosting = true;
										}

									}
								}

								// ricevuto ACK per ENQ e NAK ( o Vuoto o errore )
								if ((RispostaUDP == "NAK") || (RispostaUDP == "ERR"))
								{
									RispostaUDP = string.Empty;
									ScriviLog(2, "Risposta NAK o ERR a Comando! Ritorno a Invio Comando");
									// An iRetryCmd of 0 means no cap: NAKs are retried every 50 ms
									// with no limit. With MaxRetryCMD 2, the counts go 0, 1, 2, so
									// the command is sent three times.
									if (iRetryCmd > 0)
									{
										if (iCountCmd == iRetryCmd)
										{
											RispostaSingleCMD = "Massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando";
											ScriviLog(2, "Raggiunto massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando");
											Continua = false;
											Fatto = false;
											Fatto2 = false;
										}
										else
										{
											iCountCmd = iCountCmd + 1;
											System.Threading.Thread.Sleep(50);
										}
									}
									else
									{
										System.Threading.Thread.Sleep(50);
									}
								}
								else if (TimeoutInvioMsgPosting == true)
								{
									// Only "-/" has this budget: the caller's command is queued
									// again and the outer loop starts a new round with ENQ, where
									// RitentaEnq lets ENQ timeouts be retried.
									if (iCountTimeoutCmd > 0)
									{
										// forzo nuovo riinvio ENQ - uso variabile condivisa
										ScriviLog(2, "Timeout in ricezione risposta a invio Comando di RESO. Nuovo tentativo " + iCountTimeoutCmd.ToString().Trim());
										TimeoutInvioMsgPosting = false;
										RitentaEnq = true;
										iCountTimeoutCmd = iCountTimeoutCmd - 1;
										Fatto = false;
										bComandoDiCheck = false;
										bComandoRiuscito = false;
										// Fatto2 false skips the reply handling below, while
										// Continua stays true so a new round begins.
										Fatto2 = false;
										cComando = cCommandFS20P;
									}
									else
									{
										// Only a "5/" sent after "-/" has this budget: instead of
										// failing, a "?/" check is sent and StoInRESOclose makes
										// its "00" decide through TROpen.
										if (iCountTimeoutEnq > 0)
										{
											ScriviLog(2, "Timeout ricezione risposta a Comando 5/ per chiusura RESO. Invio Comando ?/ per verifica Fiscal Status");
											TimeoutInvioMsgPosting = false;
											RitentaEnq = true;
											StoInRESOclose = true;
											iCountTimeoutEnq = 0;
											Fatto = false;
											bComandoDiCheck = true;
											bComandoRiuscito = false;
											Fatto2 = false;
										}
										else
										{
											TimeoutInvioMsgPosting = false;
											Fatto = false;
											RispostaUDP = string.Empty;
											RispostaSingleCMD = "Timeout su invio comando";
											ScriviLog(2, "Timeout in ricezione risposta a invio Comando");
											Continua = false;
											Fatto2 = false;
										}
									}
								}

								else
								{
									Fatto = false;
									// A full reply arrived, so the round goes on to reply
									// handling.
									Fatto2 = true;
								}

							}
						}

						if (Fatto2)
						{
							// Invio ACK sempre
							RXUdpClient.Send(bAck, 1);
							// The reply here already has its framing removed, as traced above.
							string cRispostaDaHashMap = RispostaComandoUDP;
							ScriviLog(2, "Ricevuto messaggio :" + cRispostaDaHashMap);
							// The first two characters are the reply code; DammiPostaction gets it
							// before the generic branch below reads PostAction and
							// PostActionError, and ScriviPstatus gets the first eight characters
							// plus the full reply.
							string myreply = cRispostaDaHashMap.Substring(0, 2);

							DammiPostaction(myreply);
							ScriviPstatus(cRispostaDaHashMap.Substring(0, 8), cRispostaDaHashMap);
							// Status flags are reset on every reply and set again only by the
							// matching branch below.
							FineCarta = false;
							SportelloAperto = false;
							DisplayDisconnesso = false;
							StatoNonOK = false;

							if (myreply == "00")
							{
								// risposta ok al CHECK STATUS (da reinviare eventuale comando di pagamento)
								if (MemoComandoReso.Length > 0 && cComando.Contains("@/1/1//1/1///0/"))
								{
									ScriviLog(2, "Reinvio del comando di RESO: " + MemoComandoReso + " dopo invio del comando @/1/1//1/1///0/ OK");
									bComandoDiCheck = false;
									bComandoRiuscito = false;
									cComando = MemoComandoReso;
									MemoComandoReso = string.Empty;
									RitentaEnqRESO = true;
									lTimeOutCmd = 7000L;
									lTimeOutEnq = 7000L;
								}
								else
								{
									ScriviLog(2, "Condizione stampante : OK");

									// False means this round carried the caller's command, not a
									// check, so "00" is the final success and Fatto2 stays true.
									if (bComandoRiuscito == false)
									{
										RispostaSingleCMD = cRispostaDaHashMap;
										Continua = false;
									}
									else
									{
										// A check that followed a paper, door, display or
										// PostAction 3/4 status came back "00", so the caller's
										// command is sent again.
										if (StoInRESOclose == false)
										{
											bComandoDiCheck = false;
											bComandoRiuscito = false;
											cComando = cCommandFS20P;
										}
										else
										{
											// risposta ok al CHECK STATUS di seguito ad un timeout su 5/ per chiusura RESO
											StoInRESOclose = false;
											// Open means the "5/" did not close the document, so
											// the command is resent; closed means the call
											// succeeds with this "00" reply.
											if (Pstatus.Fiscal.TROpen == true)
											{
												// Comando in 5/ di chiusura non risolutivo
												ScriviLog(2, "Gestito Timeout su comando 5/ in documento RESO. Stato documento RESO ancora aperto. Reinvio comando di pagamento.");
												bComandoDiCheck = false;
												bComandoRiuscito = false;
												cComando = cCommandFS20P;
											}
											else
											{
												// Chiusura Ok
												ScriviLog(2, "Gestito Timeout su comando 5/ in documento RESO. Stato documento RESO chiuso. Esco OK con Reply Code = 00.");
												RispostaSingleCMD = cRispostaDaHashMap;
												Continua = false;
											}
										}
									}
								}
							}
							else if (myreply == "1A")
							{
								// STAMPANTE BUSY - Da gestire come per timeout
								ScriviLog(2, "Condizione stampante : STAMPANTE BUSY");
								// Busy is retried by resending the command directly, without a
								// check, and uses the shared iCountCmd budget.
								if (iRetryCmd > 0)
								{
									if (iCountCmd == iRetryCmd)
									{
										RispostaSingleCMD = "Massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando su BUSY";
										ScriviLog(2, "Raggiunto massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando su BUSY");
										Continua = false;
										Fatto2 = false;
									}
									else
									{
										iCountCmd = iCountCmd + 1;
										System.Threading.Thread.Sleep(50);
										bComandoDiCheck = false;
										bComandoRiuscito = false;
										cComando = cCommandFS20P;
									}
								}
								else
								{
									System.Threading.Thread.Sleep(50);
									bComandoDiCheck = false;
									bComandoRiuscito = false;
									cComando = cCommandFS20P;
								}
							}
							else if (myreply == cPaperEnd)
							{
								// CARTA FINITA - Comando utile per richiamare uno Status per registrazione
								ScriviLog(2, "Condizione stampante : CARTA FINITA");
								// Paper end is retried through a "?/" check first; the cComando
								// set below is replaced by "?/" when the round starts, and the
								// command is resent only after the check answers "00".
								FineCarta = true;
								StatoNonOK = true;

								if (iRetryCmd > 0)
								{
									if (iCountCmd == iRetryCmd)
									{
										RispostaSingleCMD = "Massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando su FINE CARTA";
										ScriviLog(2, "Raggiunto massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando su FINE CARTA");
										Continua = false;
										Fatto2 = false;
									}
									else
									{
										iCountCmd = iCountCmd + 1;
										System.Threading.Thread.Sleep(50);
										bComandoDiCheck = true;
										bComandoRiuscito = false;
										cComando = cCommandFS20P;
									}
								}
								else
								{
									System.Threading.Thread.Sleep(50);
									bComandoDiCheck = true;
									bComandoRiuscito = false;
									cComando = cCommandFS20P;
								}
							}
							else if (myreply == cSpoOpen)
							{
								// SPORTELLO APERTO - Comando utile per richiamare uno Status per registrazione
								ScriviLog(2, "Condizione stampante : SPORTELLO APERTO");
								// Same check-then-resend retry as paper end, with SportelloAperto
								// set.
								SportelloAperto = true;
								StatoNonOK = true;

								if (iRetryCmd > 0)
								{
									if (iCountCmd == iRetryCmd)
									{
										RispostaSingleCMD = "Massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando su SPORTELLO APERTO";
										ScriviLog(2, "Raggiunto massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando su SPORTELLO APERTO");
										Continua = false;
										Fatto2 = false;
									}
									else
									{
										iCountCmd = iCountCmd + 1;
										System.Threading.Thread.Sleep(50);
										bComandoDiCheck = true;
										bComandoRiuscito = false;
										cComando = cCommandFS20P;
									}
								}
								else
								{
									System.Threading.Thread.Sleep(50);
									bComandoDiCheck = true;
									bComandoRiuscito = false;
									cComando = cCommandFS20P;
								}
							}
							else if (myreply == cDispNok)
							{
								// DISPLAY NON CONECCESSO - Comando utile per richiamare uno Status per registrazione
								ScriviLog(2, "Condizione stampante : DISPLAY NON CONNESSO");
								// Same check-then-resend retry as paper end, with
								// DisplayDisconnesso set.
								DisplayDisconnesso = true;
								StatoNonOK = true;

								if (iRetryCmd > 0)
								{
									if (iCountCmd == iRetryCmd)
									{
										RispostaSingleCMD = "Massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando su DISPLAY NON CONNESSO";
										ScriviLog(2, "Raggiunto massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando su DYSPLAY NON CONNESSO");
										Continua = false;
										Fatto2 = false;
									}
									else
									{
										iCountCmd = iCountCmd + 1;
										System.Threading.Thread.Sleep(50);
										bComandoDiCheck = true;
										bComandoRiuscito = false;
										cComando = cCommandFS20P;
									}
								}
								else
								{
									System.Threading.Thread.Sleep(50);
									bComandoDiCheck = true;
									bComandoRiuscito = false;
									cComando = cCommandFS20P;
								}
							}
							else if ((myreply == "75") && (cComando_Compare == "-/"))
							{
								// Gestione 75 esadecimale su inizio di Comando di RESO
								if (MemoComandoReso == string.Empty)
								{
									// First 75 on "-/": the command is memorized and resent, and
									// iRetryCmd 0 removes the retry cap for the rest of this call.
									ScriviLog(2, "Condizione stampante : Reply Code 75 esadecimale su Comando di RESO - reinvio stesso comando per verifica risposta");
									System.Threading.Thread.Sleep(50);
									bComandoDiCheck = false;
									bComandoRiuscito = false;
									cComando = cCommandFS20P;
									MemoComandoReso = cCommandFS20P;
									iRetryCmd = 0;
								}
								else
								{
									RispostaSingleCMD = "Comando non eseguito. Verificare ErrorDescription";
									ScriviLog(2, "Comando non eseguito. Verificare ErrorDescription");
									Continua = false;
									Fatto2 = false;
								}
							}
							else if ((myreply == "74") && (cComando_Compare == "-/"))
							{
								// Gestione 74 esadecimale su inizio di Comando di RESO
								if (MemoComandoReso == string.Empty)
								{
									// 74 on the first try fails; 74 on the memorized retry sends
									// "@/1/1//1/1///0/" with 7000 ms timeouts, whose "00" then
									// triggers the RESO resend.
									RispostaSingleCMD = "Comando non eseguito. Verificare ErrorDescription";
									ScriviLog(2, "Comando non eseguito. Verificare ErrorDescription");
									Continua = false;
									Fatto2 = false;
								}
								else
								{
									lTimeOutCmd = 7000L;
									lTimeOutEnq = 7000L;
									cComando = "@/1/1//1/1///0/";
									ScriviLog(2, "Condizione stampante : Reply Code 74 esadecimale su ritentativo di Comando di RESO - invio comando @/1/1//1/1///0/");
									System.Threading.Thread.Sleep(50);
									bComandoDiCheck = false;
									bComandoRiuscito = false;
								}
							}
							else if (myreply == cRTinatt)
							{
								// The call ends with false even though the reply is returned in
								// RispostaSingleCMD and StatoNonOK stays false.
								ScriviLog(2, "Condizione stampante : RT PERIODO INATTIVO (" + cRispostaDaHashMap + ")");
								StatoNonOK = false;
								Fatto2 = false;
								RispostaSingleCMD = cRispostaDaHashMap;
								Continua = false;
							}
							else if (myreply == cRispok)
							{
								RispostaSingleCMD = cRispostaDaHashMap;
								ScriviLog(2, "Comando non eseguito. Verificare ErrorDescription");
								Continua = false;
								Fatto2 = false;
							}
							else if (myreply == cRispoAst)
							{
								// Only the first eight characters of the reply are kept in front
								// of the message.
								RispostaSingleCMD = cRispostaDaHashMap.Substring(0, 8) + " Comando non eseguito. Verificare ErrorDescription";
								ScriviLog(2, "Comando non eseguito. Verificare ErrorDescription");
								Continua = false;
								Fatto2 = false;
							}
							else
							{
								// Comandi Generici
								ScriviLog(2, "Condizione stampante : " + PostActionError + " - Post Action: " + Convert.ToString(PostAction));

								// PostAction 9 and 2 end the call, 1 and 5 resend the command (5
								// without waiting), 3 and 4 go through a "?/" check; any other
								// value leaves Continua set, so the loop sends the same cComando
								// again.
								if (PostAction == 9)
								{
									// ERRORE GRAVE - Fermo l'elaborazione per tornare ad OPOS immediatamente
									Fatto2 = false;
									RispostaSingleCMD = "Errore Grave. Necessario intervento tecnico";
									ScriviLog(2, "Errore Grave. Necessario intervento tecnico");
									Continua = false;
								}
								else if (PostAction == 1)
								{
									if (iRetryCmd > 0)
									{
										if (iCountCmd == iRetryCmd)
										{
											RispostaSingleCMD = "Massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando";
											ScriviLog(2, "Raggiunto massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando");
											Continua = false;
											Fatto2 = false;
										}
										else
										{
											iCountCmd = iCountCmd + 1;
											System.Threading.Thread.Sleep(50);
											bComandoDiCheck = false;
											bComandoRiuscito = false;
											cComando = cCommandFS20P;
										}
									}
									else
									{
										System.Threading.Thread.Sleep(50);
										bComandoDiCheck = false;
										bComandoRiuscito = false;
										cComando = cCommandFS20P;
									}
								}
								else if (PostAction == 2)
								{
									RispostaSingleCMD = "Comando non eseguito. Verificare ErrorDescription";
									ScriviLog(2, "Comando non eseguito. Verificare ErrorDescription");
									Continua = false;
									Fatto2 = false;
								}
								else if (PostAction == 3)
								{
									if (iRetryCmd > 0)
									{
										if (iCountCmd == iRetryCmd)
										{
											RispostaSingleCMD = "Massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando";
											ScriviLog(2, "Raggiunto massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando");
											Continua = false;
											Fatto2 = false;
										}
										else
										{
											iCountCmd = iCountCmd + 1;
											System.Threading.Thread.Sleep(50);
											// cComando is not reset here, but the check round
											// replaces it with "?/" and the caller's command is
											// resent after the check answers "00".
											bComandoDiCheck = true;
											bComandoRiuscito = false;
										}
									}
									else
									{
										System.Threading.Thread.Sleep(50);
										bComandoDiCheck = true;
										bComandoRiuscito = false;
									}
								}
								else if (PostAction == 4)
								{
									if (iRetryCmd > 0)
									{
										if (iCountCmd == iRetryCmd)
										{
											RispostaSingleCMD = "Massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando";
											ScriviLog(2, "Raggiunto massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando");
											Continua = false;
											Fatto2 = false;
										}
										else
										{
											iCountCmd = iCountCmd + 1;
											System.Threading.Thread.Sleep(50);
											bComandoDiCheck = true;
											bComandoRiuscito = false;
										}
									}
									else
									{
										System.Threading.Thread.Sleep(50);
										bComandoDiCheck = true;
										bComandoRiuscito = false;
									}
								}
								else if (PostAction == 5)
								{
									if (iRetryCmd > 0)
									{
										if (iCountCmd == iRetryCmd)
										{
											RispostaSingleCMD = "Massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando";
											ScriviLog(2, "Raggiunto massimo numero tentativi (" + iRetryCmd.ToString().Trim() + ") di invio Comando");
											Continua = false;
											Fatto2 = false;
										}
										else
										{
											iCountCmd = iCountCmd + 1;
											// Unlike the other retry paths, PostAction 5 resends
											// at once, without the 50 ms pause.
											bComandoDiCheck = false;
											bComandoRiuscito = false;
											cComando = cCommandFS20P;
										}
									}
									else
									{
										bComandoDiCheck = false;
										bComandoRiuscito = false;
										cComando = cCommandFS20P;
									}
								}
							}
						}

					}
					catch (Exception exLastError)
					{
						// An exception makes the call return false; a message already in
						// RispostaSingleCMD is kept and only appended to the log.
						Fatto2 = false;
						if (RispostaSingleCMD.Trim().Length == 0)
						{
							RispostaSingleCMD = "Errore in invio Comando";
							ScriviLog(2, "Errore in invio Comando: " + exLastError.ToString());
						}
						else
						{
							ScriviLog(2, "Errore in invio Comando: " + exLastError.ToString() + " (" + RispostaSingleCMD + ")");
						}
						Continua = false;
					}
				}
				else
				{
					// An empty command ends the call at once with false, before any send.
					RispostaSingleCMD = "Comando vuoto";
					Fatto2 = false;
					Continua = false;
				}
			}

			ScriviLog(1, "Fine Elaborazione Comando");
			// True only when the last round ended on a "00" reply that closed the call.
			return Fatto2;
		}
	}
}
