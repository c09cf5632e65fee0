-- The program's log of sent reminders, written by Module1.store_result. Both dates are text,
-- as store_result writes them.
CREATE TABLE txtcon_log (
    patient_id VARCHAR(50),
    message VARCHAR(160),
    result_code INT,
    status INT,
    appointment_date VARCHAR(50),
    sent_date VARCHAR(50)
);
