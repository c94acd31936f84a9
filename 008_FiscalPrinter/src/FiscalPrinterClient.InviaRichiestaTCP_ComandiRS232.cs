/*
 * Queries a fiscal printer over TCP and sends ticket lines to it over a serial port. The TCP
 * method sends a fixed series of query commands (identity, firmware, tax rates and optionally 20
 * department settings) and parses each reply into the client's properties. The serial method sends
 * every line of Ticket with an ENQ/ACK handshake, retries and an optional receipt cancel. Both
 * read a two-character status at the head of each reply, pass it to DammiPostaction and
 * ScriviPstatus, and reset the printer condition flags before acting on it. The TCP method also
 * sets the model-specific status codes cPaperEnd, cSpoOpen, cDispNok and cRTinatt, which both
 * methods compare replies against.
 */
namespace FiscalPrinter
{
	using System;
	using System.IO;
	using System.IO.Ports;
	using System.Text;
	using Convert = System.Convert;
	using System.Net.Sockets;

	public partial class FiscalPrinterClient
	{
		/// <summary>
		/// Returns true only if a connection exists and no step ended with a timeout, a closed
		/// connection, an exception or a blocking printer status; nsele equal to
		/// RequestTipo.Info_IvaReparti adds the 20 department queries to the three base queries.
		/// </summary>
		private bool InviaRichiestaTCP(int nsele)
		{
			BinaryWriter writer;
			BinaryReader reader;
			bool rc = false;
			bool bNoConn = false;

			// The flag is read again after InitTCP, so a failed initialization is treated as no
			// connection.
			if (!this.ServizioTCPattivo)
			{
				this.InitTCP(this.TCPPort, this.TCPAddress);
			}

			if (!this.ServizioTCPattivo)
			{
				bNoConn = true;
			}
			else
			{
				// The writer and reader built here only test that netstream is usable; any
				// exception, for example from a null stream, counts as no connection.
				try
				{
					writer = new BinaryWriter(this.netstream);
					reader = new BinaryReader(this.netstream);
				}
				catch
				{
					bNoConn = true;
				}
			}

			if (!bNoConn)
			{
				rc = true;
			}
			else
			{
				// On no connection, the stream and the client are closed, and any error from
				// closing is ignored.
				rc = false;
				try
				{
					this.netstream.Close();
					this.client1.Close();
				}
				catch
				{
				}
			}

			if (rc)
			{
				bool bConnessioneChiusa = false;
				bool bEOF;
				string cComandoSF20 = string.Empty;
				int iStatusTransmit = 10;
				bool timeout = false;
				int ntentativiComandoSF20 = 3;
				string cSF20 = string.Empty;
				int posizione;
				string cElabora = string.Empty;
				string cCodiceModello = string.Empty;
				long totelapsed = 0;
				string cBuffer = string.Empty;
				string cRXbufferTCP = string.Empty;
				int nComandi;
				int posDecimali;
				bool bFormatoEsteso = false;
				string cRispChiamante = string.Empty;
				string cIvaN = string.Empty;
				string[] CampiReparto;
				byte[] rxbytes = new byte[512];

				// All outputs are reset first, so a failed or partial run leaves empty or "0"
				// values instead of the values from an earlier call.
				this.Model = string.Empty;
				this.FW_Version = string.Empty;
				this.Serial_Number = string.Empty;

				this.AliquotaIVA1 = "0";
				this.AliquotaIVA2 = "0";
				this.AliquotaIVA3 = "0";
				this.AliquotaIVA4 = "0";
				this.AliquotaIVA5 = "0";

				this.IVA_Reparto1 = "0";
				this.IVA_Reparto2 = "0";
				this.IVA_Reparto3 = "0";
				this.IVA_Reparto4 = "0";
				this.IVA_Reparto5 = "0";
				this.IVA_Reparto6 = "0";
				this.IVA_Reparto7 = "0";
				this.IVA_Reparto8 = "0";
				this.IVA_Reparto9 = "0";
				this.IVA_Reparto10 = "0";
				this.IVA_Reparto11 = "0";
				this.IVA_Reparto12 = "0";
				this.IVA_Reparto13 = "0";
				this.IVA_Reparto14 = "0";
				this.IVA_Reparto15 = "0";
				this.IVA_Reparto16 = "0";
				this.IVA_Reparto17 = "0";
				this.IVA_Reparto18 = "0";
				this.IVA_Reparto19 = "0";
				this.IVA_Reparto20 = "0";

				this.IVA_Reparto1N = "0";
				this.IVA_Reparto2N = "0";
				this.IVA_Reparto3N = "0";
				this.IVA_Reparto4N = "0";
				this.IVA_Reparto5N = "0";
				this.IVA_Reparto6N = "0";
				this.IVA_Reparto7N = "0";
				this.IVA_Reparto8N = "0";
				this.IVA_Reparto9N = "0";
				this.IVA_Reparto10N = "0";
				this.IVA_Reparto11N = "0";
				this.IVA_Reparto12N = "0";
				this.IVA_Reparto13N = "0";
				this.IVA_Reparto14N = "0";
				this.IVA_Reparto15N = "0";
				this.IVA_Reparto16N = "0";
				this.IVA_Reparto17N = "0";
				this.IVA_Reparto18N = "0";
				this.IVA_Reparto19N = "0";
				this.IVA_Reparto20N = "0";

				// TimeoutReply only gets its default here; the reply wait in this method is
				// bounded by maxelapsed instead.
				if (this.TimeoutReply == 0)
				{
					this.TimeoutReply = 15000;
				}

				// The wait limit counts the 10 ms sleeps, not wall time: 45000 is reached after
				// 4500 polls, and the real wait is longer by the time spent reading.
				long maxelapsed = 45000;

				this.ScriviLog(1, "Avvio richiesta Dati Iniziali alla stampante - DLL SF20_NET versione 2.9.0");
				// The loop runs nComandi + 1 steps: with 2 that is steps 0, 1 and 2; with 22 it is
				// steps 0 to 22, where steps 3 to 22 query departments 1 to 20.
				nComandi = 2;
				if (nsele == RequestTipo.Info_IvaReparti)
				{
					nComandi = 22;
				}

				// The body changes j: j-- repeats the current step, and j = nComandi + 1 ends the
				// loop after the current pass.
				for (int j = 0; j < nComandi + 1; j++)
				{
					if (j == 0)
					{
						cComandoSF20 = "a/";
						cBuffer = "Elaboro comando <a/> - richiesta Modello e Serial Number";
					}
					else if (j == 1)
					{
						cComandoSF20 = "v/";
						cBuffer = "Elaboro comando <v/> - richiesta Versione Firmware";
					}
					else if (j == 2)
					{
						cComandoSF20 = "e/";
						cBuffer = "Elaboro comando <e/> - richiesta Aliquote IVA";
					}
					else
					{
						// Department steps send ":/" plus the department number, so j = 3 sends
						// ":/1/" and j = 22 sends ":/20/".
						cComandoSF20 = ":/" + (j - 2).ToString().Trim() + "/";
						cBuffer = "Elaboro comando <d/> - richiesto Codice IVA per Reparto " + (j - 2).ToString().Trim();
					}

					this.ScriviLog(2, cBuffer);
					// Per-step state is cleared so that a timeout or a reply from one step never
					// leaks into the next.
					timeout = false;
					totelapsed = 0;
					bNoConn = false;
					bEOF = false;
					cRispChiamante = string.Empty;
					cRXbufferTCP = string.Empty;

					try
					{
						if (this.netstream.CanWrite)
						{
							// Encoding.Default is the system code page on .NET Framework and UTF-8
							// on .NET Core, so the bytes sent for non-ASCII text depend on the
							// runtime.
							Byte[] sendBytes = Encoding.Default.GetBytes(cComandoSF20);
							writer = new BinaryWriter(this.netstream);
							writer.Write(sendBytes, 0, sendBytes.Length);
						}
						else
						{
							bNoConn = true;
						}

						if (!bNoConn)
						{
							if (this.netstream.CanRead)
							{
								// The first read that returns data ends the wait, so the reply is
								// only what one read delivered, at most 512 bytes.
								while (!timeout && !bEOF)
								{
									if (this.netstream.DataAvailable == true)
									{
										reader = new BinaryReader(this.netstream);
										int rcvCount = reader.Read(rxbytes, 0, rxbytes.Length);
										// A read of zero bytes means the peer closed the
										// connection: the service is marked inactive, the stream
										// is closed, and j is pushed past the end so no later step
										// runs.
										if (rcvCount == 0)
										{
											bConnessioneChiusa = true;
											j = nComandi + 1;
											rc = false;
											this.ServizioTCPattivo = false;
											bEOF = true;
											try
											{
												this.netstream.Close();
												this.client1.Close();
											}
											catch
											{
											}
										}
										else
										{
											cRXbufferTCP += Encoding.Default.GetString(rxbytes, 0, rcvCount);
											cRispChiamante = cRXbufferTCP;
											bEOF = true;
										}
									}

									// The sleep runs on every pass, including the one that
									// received data.
									System.Threading.Thread.Sleep(10);

									totelapsed += 10;
									if (totelapsed >= maxelapsed)
									{
										timeout = true;
									}
								}

								if (timeout)
								{
									timeout = false;

									// Three timeout retries are shared by the whole run and reset
									// to 3 only after a reply parses. A retry steps j back, so
									// the same command is sent again.
									if (ntentativiComandoSF20 > 0)
									{
										this.ScriviLog(2, "Timeout su Richiesta Dati Iniziali via TCP! Ritentativo...", 0, 2);
										ntentativiComandoSF20--;
										j--;
										System.Threading.Thread.Sleep(50);
									}
									else
									{
										rc = false;
										this.ReplyExt = "Timeout richiesta dati.";
										this.ScriviLog(2, "Timeout Risposta a comando! Terminati i tentativi. Abbandono la richiesta dati");
										j = nComandi + 1;
									}
								}
								else
								{
									// After a closed connection nothing is parsed; the loop ends
									// through the j assignment made above.
									if (!bConnessioneChiusa)
									{
										try
										{
											// Any parsed reply restores the three timeout retries.
											ntentativiComandoSF20 = 3;
											this.ScriviLog(2, "Ricevuto messaggio :" + cRispChiamante);

											// A reply shorter than 8 characters makes Substring
											// throw; the catch below logs it and sets rc to false,
											// and the loop goes on with the next step.
											cSF20 = cRispChiamante.Substring(0, 2);
											this.DammiPostaction(cSF20);
											this.ScriviPstatus(cRispChiamante.Substring(0, 8), cRispChiamante);

											// The condition flags are cleared before each status
											// check, so they only reflect the latest reply.
											this.FineCarta = false;
											this.SportelloAperto = false;
											this.DisplayDisconnesso = false;
											this.StatoNonOK = false;

											if (cSF20 == "00")
											{
												// Each OK reply restores a budget of 5 for the
												// status retries below; the first budget is 10.
												iStatusTransmit = 5;
												this.ScriviLog(2, "Condizione stampante : OK");
												// The payload starts after the 8-character status
												// and one more character; a reply of 9 characters or
												// fewer leaves cElabora holding the previous step's
												// payload.
												if (cRispChiamante.Length > 9)
												{
													cElabora = cRispChiamante.Substring(9);
												}

												/* Informazioni su Modello, Serial_Number, FW_Version */
												if (j == 0)
												{
													// Five '/'-separated fields are scanned: field 0 is
													// the serial number, field 2 the model code and
													// field 4 the version marker. When no '/' remains,
													// the Substring below receives 0 and the text stays
													// as it is.
													for (int i = 0; i < 5; i++)
													{
														posizione = cElabora.IndexOf('/');
														if (posizione > -1)
														{
															if (i == 0)
															{
																this.Serial_Number = cElabora.Substring(0, posizione).Trim();
															}
															else if (i == 2)
															{
																cCodiceModello = cElabora.Substring(0, posizione).Trim().ToUpper();
																this.Model = string.Empty;
																// bFormatoEsteso is set only by the model/V2 check
																// below. The department steps read it to decide
																// whether the extended reply field 11 is present.
																bFormatoEsteso = false;
																// An unknown code leaves Model empty, which also
																// skips the status-code update after the loop.
																switch(cCodiceModello)
																{
																	case "TN":
																		this.Model = "Hydra";
																		break;
																	case "PD":
																		this.Model = "Helios";
																		break;
																	case "CA":
																		this.Model = "EdoPlus";
																		break;
																	case "AB":
																		this.Model = "SKY tp07FR";
																		break;
																	case "AA":
																		this.Model = "SKY tp07F";
																		break;
																	case "NA":
																		this.Model = "AxonOne";
																		break;
																	case "VR":
																		this.Model = "Aura RT";
																		break;
																	default:
																		break;
																}
															}
															else if (i == 4)
															{
																// The model check comes first, so that model keeps
																// its name without " RT" and gets "EVR" after the
																// first two serial characters, e.g. "XY1234" becomes
																// "XYEVR1234".
																if(this.Model == "Aura RT")
																{
																	this.Serial_Number = this.Serial_Number.Substring(0, 2) + "EVR" + this.Serial_Number.Substring(2);
																	bFormatoEsteso = true;
																}
																else if(cElabora.Substring(0,2).ToUpper() == "V2")
																{
																	this.Model += " RT";
																	bFormatoEsteso = true;
																	// Example: serial "91123456" with code "PD" first
																	// becomes "8A123456", then "8AMPD123456" after the
																	// next line.
																	if(this.Serial_Number.Substring(0,2) == "91")
																	{
																		this.Serial_Number = "8A" + this.Serial_Number.Substring(2);
																	}
																	this.Serial_Number = this.Serial_Number.Substring(0, 2) + "M" + cCodiceModello + this.Serial_Number.Substring(2);
																}
															}
														}

														cElabora = cElabora.Substring(posizione + 1);
													}
												}
												else if (j == 1)
												{
													// Only the first '/'-separated field is kept;
													// without a '/', FW_Version stays empty.
													this.FW_Version = string.Empty;
													posizione = cElabora.IndexOf('/');
													if (posizione > -1)
													{
														this.FW_Version = cElabora.Substring(0, posizione).Trim();
													}

													rc = true;
												}
												else if (j == 2)
												{
													// The five rates are read in order; if no '/' is
													// found, cElabora is not advanced, and the rates not
													// yet read keep "0".
													for (int i = 0; i < 5; i++)
													{
														posizione = cElabora.IndexOf('/');
														if (posizione > -1)
														{
															cBuffer = cElabora.Substring(0, posizione);
															// A ".00" suffix is trimmed: "22.00" becomes "22",
															// while "10.50" is kept as it is.
															posDecimali = cBuffer.IndexOf(".00");
															if (posDecimali > -1)
															{
																cBuffer = cBuffer.Substring(0, posDecimali).Trim();
															}

															if (i == 0)
															{
																this.AliquotaIVA1 = cBuffer;
															}
															else if (i == 1)
															{
																this.AliquotaIVA2 = cBuffer;
															}
															else if (i == 2)
															{
																this.AliquotaIVA3 = cBuffer;
															}
															else if (i == 3)
															{
																this.AliquotaIVA4 = cBuffer;
															}
															else if (i == 4)
															{
																this.AliquotaIVA5 = cBuffer;
															}

															cElabora = cElabora.Substring(posizione + 1);
														}
													}
												}
												else 
												{
													posizione = cElabora.IndexOf('/');
													if (posizione > -1)
													{
														// CampiReparto[1] is the rate index 1..5 and maps to the
														// rates read at step 2, so step 2 must run before
														// any department step. An unknown index gives "0".
														CampiReparto = cElabora.Split('/');
														cBuffer = CampiReparto[1];
														if (cBuffer == "1")
														{
															cBuffer = this.AliquotaIVA1;
														}
														else if (cBuffer == "2")
														{
															cBuffer = this.AliquotaIVA2;
														}
														else if (cBuffer == "3")
														{
															cBuffer = this.AliquotaIVA3;
														}
														else if (cBuffer == "4")
														{
															cBuffer = this.AliquotaIVA4;
														}
														else if (cBuffer == "5")
														{
															cBuffer = this.AliquotaIVA5;
														}
														else
														{
															cBuffer = "0";
														}

														// Index 11 needs at least 12 fields; a shorter
														// extended reply throws IndexOutOfRangeException,
														// which the catch below logs before the loop moves
														// on.
														if (bFormatoEsteso)
														{
															cIvaN = CampiReparto[11];
														}
														else
														{
															cIvaN = "0";
														}

														// Steps 3 to 22 map to departments 1 to 20; each
														// DepartmentInfo gets the full field array of its
														// reply.
														switch(j)
														{
															case 3:
																this.IVA_Reparto1 = cBuffer;
																this.IVA_Reparto1N = cIvaN;
																this.Reparto1 = new DepartmentInfo(CampiReparto);
																break;
															case 4:
																this.IVA_Reparto2 = cBuffer;
																this.IVA_Reparto2N = cIvaN;
																this.Reparto2 = new DepartmentInfo(CampiReparto);
																break;
															case 5:
																this.IVA_Reparto3 = cBuffer;
																this.IVA_Reparto3N = cIvaN;
																this.Reparto3 = new DepartmentInfo(CampiReparto);
																break;
															case 6:
																this.IVA_Reparto4 = cBuffer;
																this.IVA_Reparto4N = cIvaN;
																this.Reparto4 = new DepartmentInfo(CampiReparto);
																break;
															case 7:
																this.IVA_Reparto5 = cBuffer;
																this.IVA_Reparto5N = cIvaN;
																this.Reparto5 = new DepartmentInfo(CampiReparto);
																break;
															case 8:
																this.IVA_Reparto6 = cBuffer;
																this.IVA_Reparto6N = cIvaN;
																this.Reparto6 = new DepartmentInfo(CampiReparto);
																break;
															case 9:
																this.IVA_Reparto7 = cBuffer;
																this.IVA_Reparto7N = cIvaN;
																this.Reparto7 = new DepartmentInfo(CampiReparto);
																break;
															case 10:
																this.IVA_Reparto8 = cBuffer;
																this.IVA_Reparto8N = cIvaN;
																this.Reparto8 = new DepartmentInfo(CampiReparto);
																break;
															case 11:
																this.IVA_Reparto9 = cBuffer;
																this.IVA_Reparto9N = cIvaN;
																this.Reparto9 = new DepartmentInfo(CampiReparto);
																break;
															case 12:
																this.IVA_Reparto10 = cBuffer;
																this.IVA_Reparto10N = cIvaN;
																this.Reparto10 = new DepartmentInfo(CampiReparto);
																break;
															case 13:
																this.IVA_Reparto11 = cBuffer;
																this.IVA_Reparto11N = cIvaN;
																this.Reparto11 = new DepartmentInfo(CampiReparto);
																break;
															case 14:
																this.IVA_Reparto12 = cBuffer;
																this.IVA_Reparto12N = cIvaN;
																this.Reparto12 = new DepartmentInfo(CampiReparto);
																break;
															case 15:
																this.IVA_Reparto13 = cBuffer;
																this.IVA_Reparto13N = cIvaN;
																this.Reparto13 = new DepartmentInfo(CampiReparto);
																break;
															case 16:
																this.IVA_Reparto14 = cBuffer;
																this.IVA_Reparto14N = cIvaN;
																this.Reparto14 = new DepartmentInfo(CampiReparto);
																break;
															case 17:
																this.IVA_Reparto15 = cBuffer;
																this.IVA_Reparto15N = cIvaN;
																this.Reparto15 = new DepartmentInfo(CampiReparto);
																break;
															case 18:
																this.IVA_Reparto16 = cBuffer;
																this.IVA_Reparto16N = cIvaN;
																this.Reparto16 = new DepartmentInfo(CampiReparto);
																break;
															case 19:
																this.IVA_Reparto17 = cBuffer;
																this.IVA_Reparto17N = cIvaN;
																this.Reparto17 = new DepartmentInfo(CampiReparto);
																break;
															case 20:
																this.IVA_Reparto18 = cBuffer;
																this.IVA_Reparto18N = cIvaN;
																this.Reparto18 = new DepartmentInfo(CampiReparto);
																break;
															case 21:
																this.IVA_Reparto19 = cBuffer;
																this.IVA_Reparto19N = cIvaN;
																this.Reparto19 = new DepartmentInfo(CampiReparto);
																break;
															case 22:
																this.IVA_Reparto20 = cBuffer;
																this.IVA_Reparto20N = cIvaN;
																this.Reparto20 = new DepartmentInfo(CampiReparto);
																break;
															default:
																break;
														}
													}
												}
											}
											else if (cSF20 == "1A")
											{
												// The busy status repeats the same command with no
												// retry limit; the loop only leaves this state when
												// another reply or a timeout arrives.
												this.ScriviLog(2, "Condizione stampante : STAMPANTE BUSY");
												System.Threading.Thread.Sleep(50);
												j--;
											}
											else if (cSF20 == this.cPaperEnd)
											{
												this.FineCarta = true;
												this.StatoNonOK = true;
												this.ScriviLog(2, "Condizione stampante : STAMPANTE FINE CARTA");
												if (iStatusTransmit > 1)
												{
													iStatusTransmit--;
													System.Threading.Thread.Sleep(50);
													j--;
												}
												else
												{
													rc = false;
													this.ReplyExt = "Fine Carta.";
													j = nComandi + 1;
												}
											}
											else if (cSF20 == this.cSpoOpen)
											{
												this.SportelloAperto = true;
												this.StatoNonOK = true;
												this.ScriviLog(2, "Condizione stampante : SPORTELLO APERTO");
												if (iStatusTransmit > 1)
												{
													iStatusTransmit--;
													System.Threading.Thread.Sleep(50);
													j--;
												}
												else
												{
													rc = false;
													this.ReplyExt = "Sportello aperto.";
													j = nComandi + 1;
												}
											}
											else if (cSF20 == this.cDispNok)
											{
												this.DisplayDisconnesso = true;
												this.StatoNonOK = true;
												this.ScriviLog(2, "Condizione stampante : DISPLAY DISCONNESSO");
												if (iStatusTransmit > 1)
												{
													iStatusTransmit--;
													System.Threading.Thread.Sleep(50);
													j--;
												}
												else
												{
													rc = false;
													this.ReplyExt = "Display disconnesso.";
													j = nComandi + 1;
												}
											}
											else if (cSF20 == "50" || cSF20 == "5E" || cSF20 == "36")
											{
												if (cSF20 == "5E")
												{
													this.ReplyExt = "Scontrino aperto da tastiera.";
													this.ScriviLog(2, "Condizione stampante : scontrino aperto da tastiera.");
												}
												else
												{
													this.ReplyExt = "Stampante non disponibile.";
													this.ScriviLog(2, "Condizione stampante : stampante non disponibile.");
												}

												rc = false;
												j = nComandi + 1;
											}
											else
											{
												// Any other status uses the same budget but tests >
												// 0, so after an OK it allows five retries and the
												// sixth ends the run with ReplyExt set from
												// PostActionError.
												if (iStatusTransmit > 0)
												{
													iStatusTransmit--;
													System.Threading.Thread.Sleep(50);
													j--;
												}
												else
												{
													rc = false;
													this.ReplyExt = this.PostActionError;
													this.ScriviLog(2, "Condizione stampante : " + this.ReplyExt + ".");
													j = nComandi + 1;
												}
											}
										}
										catch (Exception e)
										{
											rc = false;
											this.ScriviLog(2, e.Message);
										}
									}
								}
							}
							else
							{
								// A stream that cannot be read fails this step only; the loop
								// still tries the next command.
								rc = false;
								this.ScriviLog(2, "NetStream Can Read FALSE");
							}
						}
					}
					catch (Exception e)
					{
						// Write or read exceptions are logged, and rc stays false for the rest of
						// the run, though the loop continues.
						rc = false;
						this.ScriviLog(2, e.Message);
					}
				}
			}

			// The status codes change only when a model was recognized, and they are set after all
			// steps, so this run compared against the codes already present. The serial method and
			// later calls use the new values. The first branch leaves cRispok and cRispoAst
			// unchanged.
			if (this.Model.Length > 0)
			{
				if (this.Model.ToUpper() == "AXONONE")
				{
					this.cPaperEnd = "31";
					this.cSpoOpen = "32";
					this.cDispNok = "FF";
					this.cRTinatt = "FF";
				}
				else
				{
					this.cPaperEnd = "2C";
					this.cSpoOpen = "33";
					this.cDispNok = "61";
					this.cRTinatt = "78";
					this.cRispok = "52";
					this.cRispoAst = "53";
				}
			}

			// Only the logged message differs between the two outcomes; the caller gets rc.
			if (rc)
			{
				this.ScriviLog(1, "Richiesta Dati Iniziali eseguita con successo!", 0, 2);
			}
			else
			{
				this.ScriviLog(1, "Richiesta Dati Iniziali non riuscita!", 0, 2);
			}

			return rc;
		}

		/// <summary>
		/// Sends each line of Ticket over the serial port. Each line first needs an ENQ answered by
		/// ACK, then the framed command must get its reply, which is acknowledged with ACK. Returns
		/// the outcome of the last step; an exception inside a step is logged and ends the run
		/// with a false result.
		/// </summary>
		private bool InviaComandiRS232()
		{
			string cComandoSF20 = string.Empty;
			bool bRetry = false;
			bool timeout = false;
			// ntentativiComando is shared by all lines and is reset to 3 only when a reply is
			// accepted.
			int ntentativiComando = 3;
			// iStatoAnnullo drives the cancel on paper end: 1 means an open receipt was seen on
			// paper end, 2 means a later '?/' check returned OK, and 3 means "+/" has been sent.
			int iStatoAnnullo = 0;
			// Single ASCII control bytes used in the handshake: ENQ (5), ACK (6) and CAN (24).
			byte[] ENQChar = new byte[] { 5 };
			byte[] ACKChar = new byte[] { 6 };
			byte[] CANChar = new byte[] { 24 };
			TimeSpan TimeDiff;
			DateTime PrimaDiLeggere;
			DateTime FineCiclo;
			bool bRipetiComando = false;
			// PoiNak counts ENQ timeouts for the current line only: the first one retries, the
			// second ends the run.
			int PoiNak = 0;
			bool bContinue = true;
			bool bEsito = true;
			bool bRetryOnPrintBusy = false;
			long timeout_RXbuffRS232;
			long timeout_ComandoSF20;

			if (this.TimeoutReply == 0)
			{
				this.TimeoutReply = 15000;
			}

			timeout_RXbuffRS232 = this.TimeoutReply;
			timeout_ComandoSF20 = this.TimeoutReply;

			this.ScriviLog(1, "Inizio elaborazione file, numero record " + this.Ticket.Count.ToString().Trim(), 0, 1);

			// The body changes j: j-- makes the next pass use the same index again, and j =
			// Ticket.Count ends the loop after the current pass.
			for (int j = 0; j < this.Ticket.Count; j++)
			{
				PoiNak = 0;

				// In state 2 the cancel command is sent instead of a ticket line; j-- keeps the
				// line index where it was.
				if (iStatoAnnullo == 2)
				{
					j--;
					cComandoSF20 = "+/";
					this.ScriviLog(2, "Invio Comando di Annullo Scontrino '+/");
					iStatoAnnullo = 3;
				}
				else
				{
					// After a trouble status, bRetry makes the next pass send the '?/' check
					// instead of a line. If the check replies OK, bRetry is cleared and the
					// following pass resends the same line: after paper end on line k, the passes
					// send '?/' and then line k again.
					if (!bRetry)
					{
						cComandoSF20 = this.Ticket[j].ToString().Trim();
						bRetryOnPrintBusy = false;
						this.ScriviLog(2, "Elaboro comando <" + cComandoSF20 + "> - Riga: " + (j + 1).ToString().Trim());
					}
					else
					{
						j--;
						bRetry = false;
						bRetryOnPrintBusy = true;
						cComandoSF20 = "?/";
						this.ScriviLog(2, "Invio Comando di Check '?/'");
					}
				}

				this.WaitRispostaRS232 = false;
				this.WaitRispostaComandoRS232 = false;
				// A line that is empty after Trim sends nothing, and the loop moves on to the next
				// line.
				if (cComandoSF20.Length > 0)
				{
					// A trailing '/' is added when missing, e.g. "a" becomes "a/", before
					// CompletaSF20 builds the framed command read back from ComandoSF20.
					if (cComandoSF20.Substring(cComandoSF20.Length - 1, 1) != "/")
					{
						cComandoSF20 += "/";
					}

					this.CompletaSF20(cComandoSF20);
					cComandoSF20 = this.ComandoSF20;

					byte[] arrTX = Encoding.Default.GetBytes(cComandoSF20);
					try
					{
						// The port is opened on first use and is not closed here, so it stays open
						// for later lines and calls.
						if (!this.MSCOMM1.IsOpen)
						{
							this.MSCOMM1.Open();
						}

						bContinue = true;
						while (bContinue)
						{
							bEsito = true;
							this.RXbufferRS232 = string.Empty;
							timeout = false;
							// Three CAN bytes go before every ENQ attempt, including retries.
							this.MSCOMM1.Write(CANChar, 0, 1);
							this.MSCOMM1.Write(CANChar, 0, 1);
							this.MSCOMM1.Write(CANChar, 0, 1);
							this.WaitRispostaRS232 = true;
							this.ClearPstatus(out this.Pstatus);
							this.Pstatus.CmdSent = "ENQ";

							PrimaDiLeggere = DateTime.Now;
							this.MSCOMM1.Write(ENQChar, 0, 1);
							// The loop polls ReadExisting without sleeping until a byte arrives or
							// the timeout hits. Exactly one byte is classified as NAK (0x15), ACK
							// (0x06) or ERR; more than one byte is always ERR.
							while (this.WaitRispostaRS232)
							{
								this.RXbufferRS232 += this.MSCOMM1.ReadExisting();
								if (this.RXbufferRS232.Length > 0)
								{
									if (this.RXbufferRS232.Length == 1)
									{
										if (this.RXbufferRS232.Substring(0, 1) == '\u0015'.ToString())
										{
											this.RispostaRS232 = "NAK";
											this.WaitRispostaRS232 = false;
										}
										else if (this.RXbufferRS232.Substring(0, 1) == '\u0006'.ToString())
										{
											this.RispostaRS232 = "ACK";
											this.WaitRispostaRS232 = false;
										}
										else
										{
											this.RispostaRS232 = "ERR";
											this.WaitRispostaRS232 = false;
										}
									}
									else
									{
										this.RispostaRS232 = "ERR";
										this.WaitRispostaRS232 = false;
									}
								}

								if (timeout_RXbuffRS232 > 0)
								{
									FineCiclo = DateTime.Now;
									TimeDiff = FineCiclo.Subtract(PrimaDiLeggere);
									// Elapsed milliseconds come from the minute, second and
									// millisecond parts, e.g. 0:00:15.200 gives 15200, which
									// reaches the 15000 default.
									if (TimeDiff.Minutes * 60 * 1000 + TimeDiff.Seconds * 1000 + TimeDiff.Milliseconds >= timeout_RXbuffRS232)
									{
										this.WaitRispostaRS232 = false;
										this.WaitRispostaComandoRS232 = false;
										this.RispostaRS232 = string.Empty;
										timeout = true;
									}
								}
							}

							// NAK or ERR sends ENQ again with no limit; only timeouts count toward
							// PoiNak.
							if (this.RispostaRS232 == "NAK" || this.RispostaRS232 == "ERR")
							{
								this.ScriviLog(2, "Risposta NAK o ERR a ENQ! Ritorno a Invio ENQ");
								System.Threading.Thread.Sleep(50);
							}
							else if (timeout)
							{
								timeout = false;

								PoiNak++;
								if (PoiNak == 2)
								{
									this.ScriviLog(2, "Abbandono per Timeout su invio ENQ");
									bEsito = false;
									this.ReplyExt = "Timeout risposta a ENQ.";
									// j = Ticket.Count and bEsito = false skip the command phase
									// and end the outer loop, so the method returns false.
									j = this.Ticket.Count;
									bContinue = false;
								}
								else
								{
									this.ScriviLog(2, "Timeout Risposta a ENQ! Ritorno a Invio ENQ");
									this.RispostaUDP = string.Empty;
								}
							}
							else
							{
								bContinue = false;
								bEsito = true;
								this.ScriviLog(2, "Cassa collegata OK, invio comando");
							}
						}

						// The command phase runs only after the handshake got ACK.
						if (bEsito)
						{
							bContinue = true;
							while (bContinue)
							{
								this.WaitRispostaRS232 = true;
								this.WaitRispostaComandoRS232 = true;
								this.RXbufferRS232 = string.Empty;
								this.ClearPstatus(out this.Pstatus);
								this.Pstatus.CmdSent = cComandoSF20;
								PrimaDiLeggere = DateTime.Now;
								this.MSCOMM1.Write(arrTX, 0, arrTX.Length);
								timeout = false;
								// The wait ends when the buffer ends with ETX (0x03) or a NAK
								// arrives. A lone leading ACK is stripped and the wait goes on for
								// the reply itself.
								while (this.WaitRispostaRS232 || this.WaitRispostaComandoRS232)
								{
									this.RXbufferRS232 += this.MSCOMM1.ReadExisting();
									if (this.RXbufferRS232.Length > 0)
									{
										if (this.RXbufferRS232.Substring(this.RXbufferRS232.Length - 1, 1) == '\u0003'.ToString())
										{
											if (this.RXbufferRS232.Substring(0, 1) == '\u0006'.ToString())
											{
												this.RispostaRS232 = "ACK";
												this.WaitRispostaRS232 = false;
												this.RXbufferRS232 = this.RXbufferRS232.Substring(1);
											}

											// The first character and the last three are dropped,
											// so a buffer of n characters after ACK removal yields
											// a reply of n - 4 characters.
											this.RispostaComandoRS232 = this.RXbufferRS232;
											this.RispostaComandoRS232 = this.RispostaComandoRS232.Substring(1);
											this.RispostaComandoRS232 = this.RispostaComandoRS232.Substring(0, this.RispostaComandoRS232.Length - 3);
											this.RXbufferRS232 = string.Empty;
											this.RispostaRS232 = string.Empty;
											this.WaitRispostaRS232 = false;
											this.WaitRispostaComandoRS232 = false;
										}
										else if (this.RXbufferRS232.Substring(0, 1) == '\u0006'.ToString())
										{
											this.RispostaRS232 = "ACK";
											this.WaitRispostaRS232 = false;
											if (this.RXbufferRS232.Length == 1)
											{
												this.RXbufferRS232 = string.Empty;
											}
											else
											{
												this.RXbufferRS232 = this.RXbufferRS232.Substring(1);
											}
										}
										else if (this.RXbufferRS232.Substring(0, 1) == '\u0015'.ToString())
										{
											this.RispostaRS232 = "NAK";
											this.WaitRispostaRS232 = false;
											this.WaitRispostaComandoRS232 = false;
											this.RXbufferRS232 = string.Empty;
										}
									}

									if (timeout_ComandoSF20 > 0)
									{
										FineCiclo = DateTime.Now;
										TimeDiff = FineCiclo.Subtract(PrimaDiLeggere);
										if (TimeDiff.Minutes * 60 * 1000 + TimeDiff.Seconds * 1000 + TimeDiff.Milliseconds >= timeout_ComandoSF20)
										{
											this.WaitRispostaRS232 = false;
											this.WaitRispostaComandoRS232 = false;
											this.RXbufferRS232 = string.Empty;
											timeout = true;
										}
									}
								}

								// NAK to the command resends the same framed command at once, with
								// no limit.
								if (this.RispostaRS232 == "NAK" || this.RispostaRS232 == "ERR")
								{
									this.ScriviLog(2, "Risposta NAK o ERR a Comando! Ritorno a Invio Comando");
									this.RispostaRS232 = string.Empty;
								}
								else if (timeout)
								{
									bRipetiComando = false;
									timeout = false;
									// Starting from 3, a first and second timeout each repeat the
									// line through j-- (3 to 2, 2 to 1), and the third abandons
									// the run with ReplyExt set.
									if (ntentativiComando > 1)
									{
										this.ScriviLog(2, "Timeout Risposta a comando! Ripeto il Comando");
										ntentativiComando--;
										bRipetiComando = true;
										j--;
										System.Threading.Thread.Sleep(50);
									}
									else
									{
										j = this.Ticket.Count;
										this.ScriviLog(2, "Timeout Risposta a comando! Terminati i tentativi. Abbandono la richiesta dati");
										this.RispostaRS232 = string.Empty;
										bEsito = false;
										this.ReplyExt = "Timeout richiesta dati.";
									}

									bContinue = false;
								}
								else
								{
									bRipetiComando = false;
									bEsito = true;
									bContinue = false;
								}
							}
						}

						// A reply is accepted only when the command phase succeeded and no repeat
						// is pending; the printer then gets an ACK before the reply is examined.
						if (bEsito && !bRipetiComando)
						{
							ntentativiComando = 3;
							string cRispChiamante = this.RispostaComandoRS232;

							this.MSCOMM1.Write(ACKChar, 0, 1);

							this.ScriviLog(2, "Ricevuto messaggio :" + cRispChiamante);

							int chrs = cRispChiamante.Length;
							// A reply shorter than 8 characters sets bRetry, so the next pass
							// sends the '?/' check.
							if (chrs >= 8)
							{
								string cSF20 = cRispChiamante.Substring(0, 2);

								string cBuffer = string.Empty;
								this.DammiPostaction(cSF20);
								this.ScriviPstatus(cRispChiamante.Substring(0, 8), cRispChiamante);

								this.FineCarta = false;
								this.SportelloAperto = false;
								this.DisplayDisconnesso = false;
								this.StatoNonOK = false;

								if (cSF20 == "00")
								{
									bRetry = false;

									this.ScriviLog(2, "Condizione stampante : OK");
									// A check that returns OK while state 1 is pending moves to
									// state 2, which makes the next pass send "+/".
									if (bRetryOnPrintBusy && iStatoAnnullo == 1)
									{
										iStatoAnnullo = 2;
									}

									// An OK reply in state 3 ends the run, since the cancel has
									// been accepted.
									if (iStatoAnnullo == 3)
									{
										j = this.Ticket.Count;
									}
								}
								else if (cSF20 == "1A")
								{
									this.ScriviLog(2, "Condizione stampante : STAMPANTE BUSY");
									System.Threading.Thread.Sleep(50);
									// Busy during a check repeats the check; busy on a ticket line
									// resends that line through j--.
									if (bRetryOnPrintBusy)
									{
										bRetry = true;
									}
									else
									{
										j--;
										bRetry = false;
									}
								}
								else if (cSF20 == this.cPaperEnd)
								{
									this.ScriviLog(2, "Condizione stampante : CARTA FINITA");
									this.FineCarta = true;
									this.StatoNonOK = true;
									iStatoAnnullo = 0;
									// The open-receipt flag is read after ScriviPstatus has stored
									// this reply; only "VERO" or "TRUE", compared in upper case,
									// arms the cancel.
									if (this.CancelOnPaperEnd == CancelOnPaperEndType.CancelOnPaperEnd_On)
									{
										cBuffer = this.ReadPstatus(PSAttributeEnum.PS_Fiscal_TROpen);
										if (cBuffer.ToUpper() == "VERO" || cBuffer.ToUpper() == "TRUE")
										{
											iStatoAnnullo = 1;
										}
									}

									System.Threading.Thread.Sleep(50);
									bRetry = true;
									// For a ticket line j-- makes the check pass reuse this index;
									// during a check j was already stepped back, so it is not
									// changed again.
									if (!bRetryOnPrintBusy)
									{
										j--;
									}
								}
								else if (cSF20 == this.cSpoOpen)
								{
									this.ScriviLog(2, "Condizione stampante : SPORTELLO APERTO");
									this.SportelloAperto = true;
									this.StatoNonOK = true;
									System.Threading.Thread.Sleep(50);
									bRetry = true;
									if (!bRetryOnPrintBusy)
									{
										j--;
									}
								}
								else if (cSF20 == this.cDispNok)
								{
									this.ScriviLog(2, "Condizione stampante : DISPLAY NON CONNESSO");
									this.DisplayDisconnesso = true;
									this.StatoNonOK = true;
									System.Threading.Thread.Sleep(50);
									bRetry = true;
									if (!bRetryOnPrintBusy)
									{
										j--;
									}
								}
								else if (cSF20 == this.cRTinatt)
								{
									// This status ends the run with a false result but leaves
									// StatoNonOK false.
									this.ScriviLog(2, "Condizione stampante : RT PERIODO INATTIVO");
									this.StatoNonOK = false;
									bRetry = false;
									bEsito = false;
									j = this.Ticket.Count;
								}
								else
								{
									this.ScriviLog(2, "Condizione stampante : " + this.PostActionError + " - Post Action: " + this.PostAction.ToString().Trim());
									// PostAction 9 aborts the run; 1 and 5 resend the same line; 2
									// moves to the next line; 3 sends a check and then the next
									// line; 4 sends a check and then resends the line. Other
									// values leave j and bRetry unchanged.
									if (this.PostAction == 9)
									{
										bRetry = false;
										this.ScriviLog(1, "Abbandono Elaborazione File per errore grave", 0, 2);
										bEsito = false;
										j = this.Ticket.Count;
									}
									else if (this.PostAction == 1)
									{
										j--;
										bRetry = false;
									}
									else if (this.PostAction == 2)
									{
										bRetry = false;
									}
									else if (this.PostAction == 3)
									{
										System.Threading.Thread.Sleep(50);
										bRetry = true;
									}
									else if (this.PostAction == 4)
									{
										System.Threading.Thread.Sleep(50);
										if (!bRetryOnPrintBusy)
										{
											j--;
										}

										bRetry = true;
									}
									else if (this.PostAction == 5)
									{
										j--;
										bRetry = false;
									}
								}
							}
							else
							{
								bRetry = true;
							}
						}
					}
					catch (Exception e)
					{
						// Any exception, such as a port that fails to open or write, ends the run
						// with a false result.
						bEsito = false;
						this.ScriviLog(2, e.Message);
						j = this.Ticket.Count;
					}
				}
			}

			this.ScriviLog(1, "Fine Elaborazione File", 0, 2);

			// ScontrinoAnnullato depends only on iStatoAnnullo, which becomes 3 as soon as "+/" is
			// prepared.
			if (iStatoAnnullo == 3)
			{
				this.ScontrinoAnnullato = true;
			}

			// bEsito reflects only the last step processed, so an earlier failed step that was
			// later retried with success still returns true.
			return bEsito;
		}
	}
}
