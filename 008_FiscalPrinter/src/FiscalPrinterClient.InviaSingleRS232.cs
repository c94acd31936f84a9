/*
 * Drives one command through a fiscal printer over a serial port and reports whether it succeeded.
 * Each pass of the outer loop sends the ENQ bytes until the printer answers with a single ACK
 * byte. It then writes the framed command and reads until a reply ending in an ETX byte arrives.
 * The first two characters of the reply pick the next step: finish, resend the saved command, send
 * a "?/" status check first, or for "-/" commands, send the reset command and replay. The method
 * reports through shared fields: RispostaSingleCMD holds the reply or error text, and the status
 * flags and Pstatus are refreshed on each reply.
 */
namespace FiscalPrinter
{
	using System;
	using System.IO.Ports;
	using Microsoft.VisualBasic;
	using Microsoft.VisualBasic.CompilerServices;

	public partial class FiscalPrinterClient
	{
		/// <summary>
		/// Returns rtFunz: true only when the printer answered "00" to the caller's own command.
		/// Every other ending returns false with a reason in RispostaSingleCMD. The exception is
		/// the cRTinatt reply, which also returns false but leaves the raw reply there.
		/// </summary>
		private bool InviaSingleRS232(string cComando)
		{
			// When this is true at the top of the outer loop, the next pass sends the "?/" status
			// check instead of a command. It is cleared again right away.
			bool rtInviaSingleRS232 = false;
			// Marks that the exchange in progress is the "?/" check, so a "00" reply resumes the
			// saved command instead of ending the call.
			bool CMD_ReplyCheck = false;
			// Set by either wait loop when its timeout runs out, and read after the loop to tell a
			// timeout apart from a real answer.
			bool Blocca = false;
			int CntRetryEnq = 0;
			int CntRetryCmd = 0;
			byte[] bComEnq = {0x18}; //<ENQ> Chiede quello che c'è (null nel nostro caso)
			byte[] bComEot = {0x05}; //<EOT> Inizia la trasmissione
			byte[] bComAck = {0x06}; //<ACK> Accetta e Chiude
			TimeSpan DiffTempi;
			DateTime dWait;
			DateTime dEnd;
			int MaxRetryEnq;
			int MaxRetryCmd;
			bool InLoopEnq = false;
			bool InLoopCmd = false;
			bool AncoraInLoop = false;
			// Return value. It also gates the command phase after the ENQ loop and the reply
			// handling after the command loop.
			bool rtFunz = true;
			// Extra full restarts, each with a new ENQ, allowed when a "-/" command's reply times
			// out. It stays 0 for any other command.
			int reso_retries = 0;
			// Unframed original command. It is restored before every resend because cComando is
			// overwritten by "?/", by the framed text or by the reset command.
			string cComando_MEMO = cComando;

			// Default timeout a 15 secondi
			if (TimeoutReply==0)
			{
				// The default is written back to the TimeoutReply field, so it also holds for
				// later calls.
				TimeoutReply = 15000L;
			}

			// A negative TimeoutReply makes both limits negative, so neither wait loop below ever
			// times out. The reset path later lowers both to 7000 ms.
			long idTimeoutSend = TimeoutReply;
			long idTimeoutRx = TimeoutReply;
			// Local copy, so the "75" branch can set it to 0 for this call alone.
			MaxRetryCmd = MaxRetryCMD;
			MaxRetryEnq = MaxRetryENQ;
			CntRetryCmd = 0;
			CntRetryEnq = 0;

			// cComando must not be null: its Length is read here, outside any try. The length test
			// guards Substring(0, 2).
			if (cComando.Length > 1)
			{
				if (cComando.Substring(0,2) == "-/")
				{
					// In riferimento alla problematica del Reply Code 09 Aspetto fino a 10 Sec per permettere la conclusione del comando
					// Ritardo adeguatamente il timeout per cmd inviato 
					// 	RETRYT rappresenta il numero massimo di tentativi per l'invio del comando
					reso_retries = 2;
					// Only the receive wait gets the 10 s limit. The ENQ wait keeps TimeoutReply.
					idTimeoutRx = 10000L;
				}
			}


			// Cleared on each call. It becomes non-empty after the first "75" reply to a "-/"
			// command, and the "74" branch needs that before it sends the reset command.
			MemoComandoReso = string.Empty;
			string cComando_Compare = string.Empty;
			if (cComando.Length > 1)
			{
				// Taken once from the caller's input, so it still reads "-/" while cComando holds
				// "?/", the framed text or the reset command.
				cComando_Compare = cComando.Substring(0, 2);
			}

			// Set after the reset command succeeds and the saved command is replayed. It turns the
			// next ENQ timeout into one silent retry instead of a failure.
			bool ResenticomReset = false;
			AncoraInLoop = true;
			// Each pass makes one ENQ handshake and sends one command, then decides from the reply
			// whether another pass is needed. Only a branch that clears AncoraInLoop ends the
			// call.
			while (AncoraInLoop)
			{
				// Invio precedente su CMD o su ENQ
				if (rtInviaSingleRS232 == false)
				{
					// Invio comando nuovo
					CMD_ReplyCheck = false;
					ScriviLog(2, "Elaboro comando <" + cComando + ">");
				}
				else
				{
					// Rinvio comando di ENQ
					rtInviaSingleRS232 = false;
					// The check is sent as a new command on this pass. The original comes back
					// from cComando_MEMO only when the check replies "00".
					CMD_ReplyCheck = true;
					cComando = "?/";
					ScriviLog(2, "Invio Comando di Check '?/'");
				}

				// Both wait flags start cleared so that no leftover state from the last pass is
				// read.
				WaitRispostaRS232 = false;
				WaitRispostaComandoRS232 = false;

				// An empty command skips the whole exchange and ends the call with a false result.
				if (cComando.Length > 0)
				{
					// Controllo del comando in ricezione e completamento della parte iniziale e finale
					// con i caratteri richiesti dal protocollo
					if (cComando.Substring(cComando.Length - 1, 1) != "/")
					{
						// Adds the trailing "/" when it is missing, so "?" and "?/" are sent
						// alike.
						cComando += "/";
					}

					// The text actually sent is the field ComandoSF20, read right after
					// CompletaSF20(cComando). It also replaces cComando, so later Contains tests
					// run on this form.
					CompletaSF20(cComando);
					cComando = ComandoSF20;
					// Encoded once per pass, so NAK retries in the command loop resend identical
					// bytes without a new ENQ.
					byte[] bComPtr = System.Text.Encoding.Default.GetBytes(cComando);

					try
					{
						// The port is opened on first use and left open after the call.
						if (MSCOMM1.IsOpen == false)
						{
							MSCOMM1.Open();
						}

						// Repeats the ENQ handshake until it gets a single ACK byte. It gives up
						// when CntRetryEnq reaches MaxRetryEnq, or on a timeout.
						InLoopEnq = true;
						while (InLoopEnq)
						{
							rtFunz = true;

							RXbufferRS232 = string.Empty;
							Blocca = false;

							/* Send ENQ to check the printer status */
							MSCOMM1.Write(bComEnq, 0, 1);
							// Three bComEnq bytes then one bComEot byte. The timer starts before
							// the last write, and Pstatus is cleared and tagged "ENQ" first.
							MSCOMM1.Write(bComEnq, 0, 1);
							MSCOMM1.Write(bComEnq, 0, 1);
							WaitRispostaRS232 = true;
							ClearPstatus(out Pstatus);
							Pstatus.CmdSent = "ENQ";
							dWait = DateTime.Now;
							MSCOMM1.Write(bComEot, 0, 1);

							// Busy-polls the port. A buffer of exactly one byte is read as NAK
							// (0x15) or ACK (0x06), and any other single byte or any longer buffer
							// counts as "ERR".
							while (WaitRispostaRS232)
							{
								RXbufferRS232 += MSCOMM1.ReadExisting();
								if (RXbufferRS232.Length > 0)
								{
									if (RXbufferRS232.Length == 1)
									{
										if (RXbufferRS232.Substring(0, 1) == Conversions.ToString(Strings.Chr(0x15)))
										{
											// NAK 
											RispostaRS232 = "NAK";
											WaitRispostaRS232 = false;
										}
										else
										{
											if (RXbufferRS232.Substring(0, 1) == Conversions.ToString(Strings.Chr(0x6)))
											{
												// ACK 
												RispostaRS232 = "ACK";
												WaitRispostaRS232 = false;
											}
											else
											{
												// ERRORE 
												RispostaRS232 = "ERR";
												WaitRispostaRS232 = false;
											}
										}
									}
									else
									{
										// ERRORE 
										RispostaRS232 = "ERR";
										WaitRispostaRS232 = false;
									}
								}

								if (idTimeoutSend > 0)
								{
									dEnd = DateTime.Now;
									DiffTempi = dEnd.Subtract(dWait);
									// Elapsed time is rebuilt from its minute, second and
									// millisecond parts. For example, 12.3 s gives 12000 + 300 =
									// 12300, still under 15000. A timeout clears RispostaRS232 so
									// the tests below take the Blocca branch.
									if ((DiffTempi.Minutes * 60 * 1000 + DiffTempi.Seconds * 1000 + DiffTempi.Milliseconds) >= idTimeoutSend)
									{
										WaitRispostaRS232 = false;
										WaitRispostaComandoRS232 = false;
										RispostaRS232 = string.Empty;
										Blocca = true;
									}
								}
							}

							// CntRetryEnq is never reset during a call, so retries add up across
							// passes. With MaxRetryEnq 3, a printer that keeps answering NAK gets
							// four ENQ rounds in all. With MaxRetryEnq 0, the first NAK fails.
							if (RispostaRS232 == "NAK" | RispostaRS232 == "ERR")
							{
								ScriviLog(2, "Risposta NAK o ERR su invio ENQ. Tentativo " + CntRetryEnq.ToString().Trim() + " di " + MaxRetryEnq.ToString().Trim());
								if (CntRetryEnq == MaxRetryEnq)
								{
									// Fine dei tentativi di invio ENQ
									RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetryEnq.ToString().Trim() + ") di invio ENQ";
									ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetryEnq.ToString().Trim() + ") di invio ENQ");
									AncoraInLoop = false;
									InLoopEnq = false;
									rtFunz = false;
								}
								else
								{
									// Tentativo in Attesa > Reinvia Enq
									CntRetryEnq += 1;
									System.Threading.Thread.Sleep(50);
								}
							}
							else
							{
								if (Blocca)
								{
									// This happens only once after a replay: the flag is cleared
									// here, so a second timeout fails as usual.
									if (ResenticomReset)
									{
										// Siamo in risoluzione Reply Code 09 Periodo fiscale inattivo
										// Dopo l'invio del comando di reset il comando richiesto non è più valido e quindi vogliamo provare a 
										// Rinviare l'ENQ
										ResenticomReset = false;
										ScriviLog(2, "Timeout su invio ENQ per reinvio comando di RESO. Reinvio ENQ");
										System.Threading.Thread.Sleep(50);
									}
									else
									{
										// Timeout scaduto
										Blocca = false;
										RispostaSingleCMD = "Timeout su invio ENQ";
										ScriviLog(2, "Timeout su invio ENQ");
										AncoraInLoop = false;
										InLoopEnq = false;
										rtFunz = false;
									}
								}
								else
								{
									// Risposta ENQ ok 
									InLoopEnq = false;
									// The command phase below runs only after this ACK.
									rtFunz = true;
									ScriviLog(2, "Cassa collegata OK, invio comando");
								}
							}
						}

						// Sends the command and waits for its reply. The same bytes are resent
						// after NAK until CntRetryCmd reaches MaxRetryCmd.
						if (rtFunz)
						{
							InLoopCmd = true;
							while (InLoopCmd)
							{
								WaitRispostaRS232 = true;
								// Two flags are needed because the ACK and the reply can arrive in
								// separate reads. Both must be cleared before the wait ends.
								WaitRispostaComandoRS232 = true;

								/* Send the message */
								RXbufferRS232 = string.Empty;
								// Pstatus is cleared and tagged with the framed command before the
								// write, and the timer starts with it.
								ClearPstatus(out Pstatus);
								Pstatus.CmdSent = cComando;
								dWait = DateTime.Now;
								MSCOMM1.Write(bComPtr, 0, bComPtr.Length);

								Blocca = false;
								while (WaitRispostaRS232 | WaitRispostaComandoRS232)
								{
									RXbufferRS232 += MSCOMM1.ReadExisting();
									if (RXbufferRS232.Length > 0)
									{
										// CR + LF + STX + <RISPOSTA> + ETX + <CRC 2 Byte>
										// CheckCRC con 0-3

										if (RXbufferRS232.Substring(RXbufferRS232.Length - 1, 1) == Conversions.ToString(Strings.Chr(0x3)))
										{
											// Abbiamo prima una risposta con ACK seguita dalla risposta del caso
											if (RXbufferRS232.Substring(0, 1) == Conversions.ToString(Strings.Chr(0x6)))
											{
												// ACK 
												RispostaRS232 = "ACK";
												WaitRispostaRS232 = false;
												RXbufferRS232 = RXbufferRS232.Substring(1);
											}

											// Abbiamo la risposta al comando
											RispostaComandoRS232 = RXbufferRS232;
											// Drops the first character and the last three. For
											// example, a 14-character buffer leaves characters 1
											// through 10, 10 characters in all.
											RispostaComandoRS232 = RispostaComandoRS232.Substring(1);
											RispostaComandoRS232 = RispostaComandoRS232.Substring(0, RispostaComandoRS232.Length - 3);

											RXbufferRS232 = string.Empty;
											RispostaRS232 = string.Empty;
											WaitRispostaRS232 = false;
											WaitRispostaComandoRS232 = false;
										}
										else
										{
											// Verifichiamo se abboamo ricevuto un ACK su Cmd
											if (RXbufferRS232.Substring(0, 1) == Conversions.ToString(Strings.Chr(0x6)))
											{
												// ACK 
												RispostaRS232 = "ACK";
												WaitRispostaRS232 = false;
												if (RXbufferRS232.Length == 1)
												{
													RXbufferRS232 = string.Empty;
												}
												else
												{
													RXbufferRS232 = RXbufferRS232.Substring(1);
												}
											}
											else
											{
												// Verifichiamo se abboamo ricevuto un NAK su Cmd
												if (RXbufferRS232.Substring(0, 1) == Conversions.ToString(Strings.Chr(0x15)))
												{
													// NAK 
													RispostaRS232 = "NAK";
													WaitRispostaRS232 = false;
													WaitRispostaComandoRS232 = false;
													RXbufferRS232 = string.Empty;
												}
											}
										}
									}

									if (idTimeoutRx > 0)
									{
										dEnd = DateTime.Now;
										DiffTempi = dEnd.Subtract(dWait);
										// Same elapsed-time formula as the ENQ wait, measured
										// against idTimeoutRx.
										if ((DiffTempi.Minutes * 60 * 1000 + DiffTempi.Seconds * 1000 + DiffTempi.Milliseconds) >= idTimeoutRx)
										{
											WaitRispostaRS232 = false;
											WaitRispostaComandoRS232 = false;
											RXbufferRS232 = string.Empty;
											Blocca = true;
										}
									}
								}

								// Retries stay inside the command loop and do not send a new ENQ.
								// With MaxRetryCmd 2 the command goes out three times before
								// failing. With MaxRetryCmd 0, retries are not counted and
								// continue with 50 ms pauses.
								if (RispostaRS232 == "NAK" | RispostaRS232 == "ERR")
								{
									RispostaRS232 = string.Empty;
									// Rinvio comando, si può rinviare perchè non ha ricevuto correttamente il comando
									ScriviLog(2, "Risposta NAK o ERR a Comando! Ritorno a Invio Comando");
									if (MaxRetryCmd > 0)
									{
										if (CntRetryCmd == MaxRetryCmd)
										{
											// Fine dei tentativi di invio Comando
											RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando";
											ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando");
											AncoraInLoop = false;
											InLoopCmd = false;
											rtFunz = false;
										}
										else
										{
											// Tentativo di Reinvio Comando
											CntRetryCmd += 1;
											System.Threading.Thread.Sleep(50);
										}
									}
									else
									{
										// MI sono imbattuto nel segue di un errore di invio Comando e devo ignorare la risposta
										System.Threading.Thread.Sleep(50);
									}
								}
								else
								{
									if (Blocca)
									{
										// RESO in timeout aumentiamo e eseguiamo un secondo tentativo
										if (reso_retries > 0)
										{
											if (reso_retries == 2)
											{
												ScriviLog(2, "Timeout in ricezione risposta a invio Comando di RESO. Nuovo tentativo 1");
											}
											else
											{
												ScriviLog(2, "Timeout in ricezione risposta a invio Comando di RESO. Nuovo tentativo 2");
											}

											reso_retries -= 1;
											Blocca = false;
											rtInviaSingleRS232 = false;
											CMD_ReplyCheck = false;
											// rtFunz false skips the reply handling below, while
											// AncoraInLoop stays true, so the outer loop starts
											// over.
											rtFunz = false;
											InLoopCmd = false;
											cComando = cComando_MEMO;
										}
										else
										{
											// Timeout
											Blocca = false;
											RispostaRS232 = string.Empty;
											RispostaSingleCMD = "Timeout su invio comando";
											ScriviLog(2, "Timeout in ricezione risposta a invio Comando");
											InLoopCmd = false;
											AncoraInLoop = false;
											rtFunz = false;
										}
									}
									else
									{
										// Tutto ok
										rtFunz = true;
										InLoopCmd = false;
									}
								}
							}

							// Handles a received reply: sends bComAck, logs, stores status, then
							// branches on the two-character reply code.
							if (rtFunz)
							{
								// Anche se abbiamo la risposta ack:
								//   una risposta badprintformat è questa a destra inviata dalla cassa tutto il blocco <@CR><LF><STX>bad format<ETX><CRC><CR><LF><STX>0B<ETX><CRC>
								MSCOMM1.Write(bComAck, 0, 1);
								string rsp = RispostaComandoRS232;
								// Log
								ScriviLog(2, "Ricevuto messaggio :" + rsp);

								// A reply shorter than 8 characters makes these Substring calls
								// throw. The catch below then ends the call.
								string myreply = rsp.Substring(0, 2);

								DammiPostaction(myreply);
								// PostAction and PostActionError are read further down, after
								// DammiPostaction(myreply) has run.
								ScriviPstatus(rsp.Substring(0, 8), rsp);

								// Reset valori relativi alla stampante
								FineCarta = false;
								// The four condition flags are cleared on each reply, so only the
								// branch for the current code sets them again.
								SportelloAperto = false;
								DisplayDisconnesso = false;
								StatoNonOK = false;

								if (myreply == "00")
								{
									// Matches the success of the reset command sent by the "74"
									// branch. The saved command is replayed once with 7 s limits,
									// and MemoComandoReso is cleared, so a new "75" starts the
									// sequence over.
									if (MemoComandoReso.Length > 0 && cComando.Contains("@/1/1//1/1///0/"))
									{
										// Abbiamo Eseguifo RESO adesso dobbiamo richiamare il comando nuovamente
										ScriviLog(2, "Reinvio del comando di RESO: " + MemoComandoReso + " dopo invio del comando @/1/1//1/1///0/ OK");
										rtInviaSingleRS232 = false;
										CMD_ReplyCheck = false;
										cComando = MemoComandoReso;
										MemoComandoReso = string.Empty;
										ResenticomReset = true;
										idTimeoutRx = 7000L;
										idTimeoutSend = 7000L;
									}
									else
									{
										ScriviLog(2, "Condizione stampante : OK");
										// A "00" to the caller's own command ends the call with
										// the reply. A "00" to the "?/" check brings back the
										// original command for the next pass.
										if (CMD_ReplyCheck == false)
										{
											// Risposta Buona
											RispostaSingleCMD = rsp;
											AncoraInLoop = false;
										}
										else
										{
											// Risposta buona su richiesta di stato
											rtInviaSingleRS232 = false;
											CMD_ReplyCheck = false;
											cComando = cComando_MEMO;
										}
									}
								}
								else
								{
									// Busy: the original is resent on the next pass, with a new
									// ENQ, counted against MaxRetryCmd. CntRetryCmd is shared with
									// the NAK retries above.
									if (myreply == "1A")
									{
										ScriviLog(2, "Condizione stampante : STAMPANTE BUSY");
										if (MaxRetryCmd > 0)
										{
											if (CntRetryCmd == MaxRetryCmd)
											{
												// Fine dei tentativi di invio Comando
												RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando su BUSY";
												ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando su BUSY");
												AncoraInLoop = false;
												rtFunz = false;
											}
											else
											{
												// Tentativo di Reinvio Comando
												CntRetryCmd += 1;
												System.Threading.Thread.Sleep(50);
												rtInviaSingleRS232 = false;
												CMD_ReplyCheck = false;
												cComando = cComando_MEMO;
											}
										}
										else
										{
											System.Threading.Thread.Sleep(50);
											rtInviaSingleRS232 = false;
											CMD_ReplyCheck = false;
											cComando = cComando_MEMO;
										}
									}
									else
									{
										// Paper end, open door and display-not-connected resend
										// through a "?/" check first. rtInviaSingleRS232 is set to
										// true, and the original goes out again only after the
										// check answers "00".
										if (myreply == cPaperEnd)
										{
											ScriviLog(2, "Condizione stampante : CARTA FINITA");
											FineCarta = true;
											StatoNonOK = true;

											if (MaxRetryCmd > 0)
											{
												if (CntRetryCmd == MaxRetryCmd)
												{
													// Fine dei tentativi di invio Comando
													RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando su FINE CARTA";
													ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando su FINE CARTA");
													AncoraInLoop = false;
													rtFunz = false;
												}
												else
												{
													// Tentativo di Reinvio Comando
													CntRetryCmd += 1;
													System.Threading.Thread.Sleep(50);
													rtInviaSingleRS232 = true;
													CMD_ReplyCheck = false;
													cComando = cComando_MEMO;
												}
											}
											else
											{
												System.Threading.Thread.Sleep(50);
												rtInviaSingleRS232 = true;
												CMD_ReplyCheck = false;
												cComando = cComando_MEMO;
											}
										}
										else
										{
											if (myreply == cSpoOpen)
											{
												ScriviLog(2, "Condizione stampante : SPORTELLO APERTO");
												SportelloAperto = true;
												StatoNonOK = true;

												if (MaxRetryCmd > 0)
												{
													if (CntRetryCmd == MaxRetryCmd)
													{
														// Fine dei tentativi di invio Comando
														RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando su SPORTELLO APERTO";
														ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando su SPORTELLO APERTO");
														AncoraInLoop = false;
														rtFunz = false;
													}
													else
													{
														// Tentativo di Reinvio Comando
														CntRetryCmd += 1;
														System.Threading.Thread.Sleep(50);
														rtInviaSingleRS232 = true;
														CMD_ReplyCheck = false;
														cComando = cComando_MEMO;
													}
												}
												else
												{
													System.Threading.Thread.Sleep(50);
													rtInviaSingleRS232 = true;
													CMD_ReplyCheck = false;
													cComando = cComando_MEMO;
												}
											}
											else
											{
												if (myreply == cDispNok)
												{
													ScriviLog(2, "Condizione stampante : DISPLAY NON CONNESSO");
													DisplayDisconnesso = true;
													StatoNonOK = true;
													if (MaxRetryCmd > 0)
													{
														if (CntRetryCmd == MaxRetryCmd)
														{
															// Fine dei tentativi di invio Comando
															RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando su DISPLAY NON CONNESSO";
															ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando su DYSPLAY NON CONNESSO");
															AncoraInLoop = false;
															rtFunz = false;
														}
														else
														{
															// Tentativo di Reinvio Comando
															CntRetryCmd += 1;
															System.Threading.Thread.Sleep(50);
															rtInviaSingleRS232 = true;
															CMD_ReplyCheck = false;
															cComando = cComando_MEMO;
														}
													}
													else
													{
														System.Threading.Thread.Sleep(50);
														rtInviaSingleRS232 = true;
														CMD_ReplyCheck = false;
														cComando = cComando_MEMO;
													}
												}
												else
												{
													// The first "75" to a "-/" command stores the
													// command in MemoComandoReso and resends it. A
													// second "75" while it is still stored ends the
													// call.
													if (myreply == "75" & cComando_Compare == "-/")
													{
														// Reply Code 75 SEQUENCE COMMAND ERROR
														// Sono su comando di RESO Faccio un tentativo di reinvio
														if (MemoComandoReso == string.Empty)
														{
															ScriviLog(2, "Condizione stampante : Reply Code 75 esadecimale su Comando di RESO - reinvio stesso comando per verifica risposta");
															System.Threading.Thread.Sleep(50);
															rtInviaSingleRS232 = false;
															CMD_ReplyCheck = false;
															cComando = cComando_MEMO;
															MemoComandoReso = cComando_MEMO;
															// Zero turns off retry counting for the rest of this
															// call. Later NAK, busy or condition retries then
															// run without a limit.
															MaxRetryCmd = 0;
														}
														else
														{
															RispostaSingleCMD = "Comando non eseguito. Verificare ErrorDescription";
															ScriviLog(2, "Comando non eseguito. Verificare ErrorDescription");
															AncoraInLoop = false;
															rtFunz = false;
														}
													}
													else
													{
														// A "74" is acted on only after a "75" has stored
														// the command. Then the reset command replaces
														// cComando, and its "00" reply triggers the replay
														// above.
														if (myreply == "74" & cComando_Compare == "-/")
														{
															// Reply Code 74 ERRORE DI TOTALIZZATORE
														    // In questo caso effettuo il reset dell'apparecchio e poi provo a reinviare il comando mio comando
														    // Verifico se lo stesso reply code si è verificato di nuovo in questo caso non faccio niente e resetuo
														    // Comando
														    if (MemoComandoReso == string.Empty)
															{
																RispostaSingleCMD = "Comando non eseguito. Verificare ErrorDescription";
																ScriviLog(2, "Comando non eseguito. Verificare ErrorDescription");
																AncoraInLoop = false;
																rtFunz = false;
															}
															else
															{
																idTimeoutRx = 7000L;
																idTimeoutSend = 7000L;
																cComando = "@/1/1//1/1///0/";
																ScriviLog(2, "Condizione stampante : Reply Code 74 esadecimale su ritentativo di Comando di RESO - invio comando @/1/1//1/1///0/");
																System.Threading.Thread.Sleep(50);
																rtInviaSingleRS232 = false;
																CMD_ReplyCheck = false;
															}
														}
														else
														{
															if (myreply == cRTinatt)
															{
																ScriviLog(2, "Condizione stampante : RT PERIODO INATTIVO (" + rsp + ")");
																// cRTinatt ends the call at once: false result, raw
																// reply in RispostaSingleCMD, StatoNonOK cleared.
																StatoNonOK = false; // Non devo stare in attesa per forza
																rtFunz = false;
																RispostaSingleCMD = rsp;
																AncoraInLoop = false;
															}
															else
															{
																// Risposta stampante  
																if (myreply == cRispok)
																{
																	RispostaSingleCMD = rsp;
																	ScriviLog(2, "Comando non eseguito. Verificare ErrorDescription");
																	AncoraInLoop = false;
																	rtFunz = false;
																}
																else
																{
																	// cRispok and cRispoAst both end the call with
																	// false. cRispoAst puts only the first 8 reply
																	// characters, plus a message, in RispostaSingleCMD.
																	if (myreply == cRispoAst)
																	{
																		RispostaSingleCMD = rsp.Substring(0, 8) + " Comando non eseguito. Verificare ErrorDescription";
																		ScriviLog(2, "Comando non eseguito. Verificare ErrorDescription");
																		AncoraInLoop = false;
																		rtFunz = false;
																	}
																	else
																	{
																		ScriviLog(2, "Condizione stampante : " + PostActionError + " - Post Action: " + PostAction.ToString().Trim());
																		// PostAction 9 fails at once, and 2 fails with the
																		// ErrorDescription message.
																		if (PostAction == 9)
																		{
																			rtFunz = false;
																			RispostaSingleCMD = "Errore Grave. Necessario intervento tecnico";
																			ScriviLog(2, "Errore Grave. Necessario intervento tecnico");
																			AncoraInLoop = false;
																		}
																		else
																		{
																			// PostAction 1 resends the original after 50 ms, and
																			// 5 resends it with no pause. Both count against
																			// MaxRetryCmd.
																			if (PostAction == 1)
																			{
																				if (MaxRetryCmd > 0)
																				{
																					if (CntRetryCmd == MaxRetryCmd)
																					{
																						// Fine dei tentativi di invio Comando
																						RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando";
																						ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando");
																						AncoraInLoop = false;
																						rtFunz = false;
																					}
																					else
																					{
																						// Tentativo di Reinvio Comando
																						CntRetryCmd += 1;
																						System.Threading.Thread.Sleep(50);
																						rtInviaSingleRS232 = false;
																						CMD_ReplyCheck = false;
																						cComando = cComando_MEMO;
																					}
																				}
																				else
																				{
																					System.Threading.Thread.Sleep(50);
																					rtInviaSingleRS232 = false;
																					CMD_ReplyCheck = false;
																					cComando = cComando_MEMO;
																				}
																			}
																			else
																			{
																				if (PostAction == 2)
																				{
																					RispostaSingleCMD = "Comando non eseguito. Verificare ErrorDescription";
																					ScriviLog(2, "Comando non eseguito. Verificare ErrorDescription");
																					AncoraInLoop = false;
																					rtFunz = false;
																				}
																				else
																				{
																					// PostAction 3 and 4 send a "?/" check first.
																					// cComando is not restored here, because the check
																					// pass overwrites it and the "00" branch restores
																					// it.
																					if (PostAction == 3)
																					{
																						if (MaxRetryCmd > 0)
																						{
																							if (CntRetryCmd == MaxRetryCmd)
																							{
																								// Fine dei tentativi di invio Comando
																								RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando";
																								ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando");
																								AncoraInLoop = false;
																								rtFunz = false;
																							}
																							else
																							{
																								// Tentativo di Reinvio Comando
																								CntRetryCmd += 1;
																								System.Threading.Thread.Sleep(50);
																								rtInviaSingleRS232 = true;
																								CMD_ReplyCheck = false;
																							}
																						}
																						else
																						{
																							System.Threading.Thread.Sleep(50);
																							rtInviaSingleRS232 = true;
																							CMD_ReplyCheck = false;
																						}
																					}
																					else
																					{
																						if (PostAction == 4)
																						{
																							if (MaxRetryCmd > 0)
																							{
																								if (CntRetryCmd == MaxRetryCmd)
																								{
																									// Fine dei tentativi di invio Comando
																									RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando";
																									ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando");
																									AncoraInLoop = false;
																									rtFunz = false;
																								}
																								else
																								{
																									// Tentativo di Reinvio Comando
																									CntRetryCmd += 1;
																									System.Threading.Thread.Sleep(50);
																									rtInviaSingleRS232 = true;
																									CMD_ReplyCheck = false;
																								}
																							}
																							else
																							{
																								System.Threading.Thread.Sleep(50);
																								rtInviaSingleRS232 = true;
																								CMD_ReplyCheck = false;
																							}
																						}
																						else
																						{
																							// Other PostAction values change no flag, so the
																							// outer loop runs again with the current cComando.
																							if (PostAction == 5)
																							{
																								// Reenter dello stesso comando
																								if (MaxRetryCmd > 0)
																								{
																									if (CntRetryCmd == MaxRetryCmd)
																									{
																										// Fine dei tentativi di invio Comando
																										RispostaSingleCMD = "Massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando";
																										ScriviLog(2, "Raggiunto massimo numero tentativi (" + MaxRetryCmd.ToString().Trim() + ") di invio Comando");
																										AncoraInLoop = false;
																										rtFunz = false;
																									}
																									else
																									{
																										// Tentativo di Reinvio Comando
																										CntRetryCmd += 1;
																										rtInviaSingleRS232 = false;
																										CMD_ReplyCheck = false;
																										cComando = cComando_MEMO;
																									}
																								}
																								else
																								{
																									rtInviaSingleRS232 = false;
																									CMD_ReplyCheck = false;
																									cComando = cComando_MEMO;
																								}
																							}
																						}
																					}
																				}
																			}
																		}
																	}
																}
															}
														}
													}
												}
											}
										}
									}
								}
							}
						}
					}
					catch (Exception ex)
					{
						// Any exception, from opening the port, a write or a short-reply
						// Substring, ends the call with false. If RispostaSingleCMD already holds
						// text, which can remain from an earlier call because the method never
						// clears it, that text is kept and added to the log line.
						rtFunz = false;
						if (RispostaSingleCMD.Trim().Length == 0)
						{
							RispostaSingleCMD = "Errore in invio Comando";
							ScriviLog(2, "Errore in invio Comando: " + ex.ToString());
						}
						else
						{
							ScriviLog(2, "Errore in invio Comando: " + ex.ToString() + " (" + RispostaSingleCMD + ")");
						}
						AncoraInLoop = false;
					}
				}
				else
				{
					// Only reached when cComando is empty. A one-character command still goes out,
					// after a "/" is appended.
					RispostaSingleCMD = "Comando vuoto";
					rtFunz = false;
					AncoraInLoop = false;
				}
			}
			ScriviLog(1, "Fine Elaborazione Comando");
			// A single exit point: each branch above sets AncoraInLoop and rtFunz instead of
			// returning.
			return rtFunz;
		}
	}
}
